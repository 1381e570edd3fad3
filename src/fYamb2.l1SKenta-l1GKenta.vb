' Player 2's Kenta row has four click handlers, one per column, and each runs the same pipeline.
' It checks the turn and the cell, scores the five dice through ScoreKenta, and folds the result
' into that column's subtotal, the third-section sum and the grand total. It then spends one move
' from BrPoteza, records the move with AddPotez2 and hands the turn to player 1 by swapping pct2
' for pct1. Shared form state (Upisano, Najava, SlNajava, BrPoteza, the dice tags and lBacanje)
' must already be set by the rolling code before a click can score.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the column-S cell. Unlike the other three handlers, it checks no other cell before
    ''' writing, so it can be filled at any point in the game.
    ''' </summary>
    Private Sub l1SKenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1SKenta.Click

        ' Any runtime error after this line, such as CType failing on non-numeric label text,
        ' jumps to L0. That path still consumes the turn, so a failed write never leaves the game
        ' stuck mid-turn.
        On Error GoTo L0
        ' pct2 being visible is the marker that it is player 2's turn; clicks during player 1's
        ' turn are refused.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        End If

        ' Upisano is set at the end of a successful write, so a second click in the same turn is
        ' rejected until the rolling code clears it.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1SKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        ' While either announcement flag is on, this unannounced cell cannot be written.
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' A die whose Tag is empty has no value chosen. The player may still confirm and score
        ' whatever ScoreKenta makes of the incomplete set. Or evaluates all five tests.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Dim x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If x = vbNo Then
                Exit Sub
            End If
        End If

        ' The throw count in lBacanje is passed with the five dice, so the score can depend on
        ' which throw produced the straight. SetColor then marks the cell as a Kenta entry.
        l1SKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1SKenta, "Kenta")

        ' Example: a subtotal of "20" plus a new score of "35" gives "55". The section sum is then
        ' rebuilt from all eight column subtotals rather than adjusted, and the grand total adds
        ' the three section sums.
        l1Z3S.Text = CType(l1Z3S.Text, Integer) + CType(l1SKenta.Text, Integer)
        l1Zbir3.Text = CType(l1Z3D.Text, Integer) + CType(l1Z3S.Text, Integer) + CType(l1Z3GD.Text, Integer) + CType(l1Z3DG.Text, Integer) + CType(l1Z3G.Text, Integer) + CType(l1Z3R.Text, Integer) + CType(l1Z3SN.Text, Integer) + CType(l1Z3N.Text, Integer)
        l1ZBIR.Text = CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer)

        ' BrPoteza counts the remaining moves. On the last one, GameOver2 receives both players'
        ' totals and names, and the sub exits before the sound, move record and turn handoff run.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The move is recorded against this column's subtotal label, the section sum and the grand
        ' total, so these three labels must already hold their new values.
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        ' Resetting the throw count and re-enabling cBacaj lets the next player start rolling.
        ' Upisano blocks any further write until then.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        ' The turn passes to player 1 by hiding pct2 and showing pct1, which the turn gate above
        ' relies on.
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

' The error path repeats the end-of-turn steps without recomputing any totals. Whatever sums were
' written before the failure stay as they are.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The cell is forced to "0" last, so it reads as filled and cannot be chosen again.
        l1SKenta.Text = "0"

    End Sub

    ''' <summary>
    ''' This is the column-GD cell, with the same flow as column S plus an order rule.
    ''' </summary>
    Private Sub l1GDKenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1GDKenta.Click

        On Error GoTo L0
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        End If

        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell opens only once l1GDTriling in the same column holds a value. A score of "0"
        ' counts as a value, so a cell zeroed by the error path still unlocks this one.
        If l1GDTriling.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Dim x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If x = vbNo Then
                Exit Sub
            End If
        End If

        l1GDKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GDKenta, "Kenta")

        ' Only the GD column subtotal changes here; the section and grand totals are recomputed
        ' from all their parts.
        l1Z3GD.Text = CType(l1Z3GD.Text, Integer) + CType(l1GDKenta.Text, Integer)
        l1Zbir3.Text = CType(l1Z3D.Text, Integer) + CType(l1Z3S.Text, Integer) + CType(l1Z3GD.Text, Integer) + CType(l1Z3DG.Text, Integer) + CType(l1Z3G.Text, Integer) + CType(l1Z3R.Text, Integer) + CType(l1Z3SN.Text, Integer) + CType(l1Z3N.Text, Integer)
        l1ZBIR.Text = CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, a zeroed cell blocks a repeat click through the "already
        ' filled" check.
        l1GDKenta.Text = "0"

    End Sub

    ''' <summary>
    ''' This is the column-DG cell; its order rule depends on the Ful cell of the same column.
    ''' </summary>
    Private Sub l1DGKenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1DGKenta.Click

        On Error GoTo L0
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        End If

        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DGKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell opens only after l1DGFul is no longer empty.
        If l1DGFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Dim x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If x = vbNo Then
                Exit Sub
            End If
        End If

        l1DGKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DGKenta, "Kenta")

        ' The DG subtotal feeds l1Zbir3 alongside the other seven column subtotals.
        l1Z3DG.Text = CType(l1Z3DG.Text, Integer) + CType(l1DGKenta.Text, Integer)
        l1Zbir3.Text = CType(l1Z3D.Text, Integer) + CType(l1Z3S.Text, Integer) + CType(l1Z3GD.Text, Integer) + CType(l1Z3DG.Text, Integer) + CType(l1Z3G.Text, Integer) + CType(l1Z3R.Text, Integer) + CType(l1Z3SN.Text, Integer) + CType(l1Z3N.Text, Integer)
        l1ZBIR.Text = CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1DGKenta.Text = "0"

    End Sub

    ''' <summary>
    ''' This is the column-G cell, gated on that column's Ful cell like DG.
    ''' </summary>
    Private Sub l1GKenta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1GKenta.Click

        On Error GoTo L0
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        End If

        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell opens only after l1GFul has been written.
        If l1GFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Dim x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If x = vbNo Then
                Exit Sub
            End If
        End If

        l1GKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GKenta, "Kenta")

        l1Z3G.Text = CType(l1Z3G.Text, Integer) + CType(l1GKenta.Text, Integer)
        l1Zbir3.Text = CType(l1Z3D.Text, Integer) + CType(l1Z3S.Text, Integer) + CType(l1Z3GD.Text, Integer) + CType(l1Z3DG.Text, Integer) + CType(l1Z3G.Text, Integer) + CType(l1Z3R.Text, Integer) + CType(l1Z3SN.Text, Integer) + CType(l1Z3N.Text, Integer)
        l1ZBIR.Text = CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer)

        BrPoteza -= 1
        ' Reaching zero here ends the game with this move already counted in l1ZBIR.
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1GKenta.Text = "0"

    End Sub

End Class
