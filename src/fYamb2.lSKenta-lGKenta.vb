' Handles the current player's clicks on the four Kenta cells of the third section. Each cell
' feeds its own column subtotal: lZ3S, lZ3GD, lZ3DG or lZ3G. Each handler runs the same gates:
' pct1 visible, Upisano not set, cell empty, neither Najava nor SlNajava set, and for three
' columns a prerequisite cell already filled. It then scores the dice tags with
' mDetermine1.ScoreKenta and cascades the result through the column subtotal, lZbir3 and lZBIR.
' Each write counts down the shared BrPoteza counter, and the write that reaches zero calls
' GameOver2 instead of passing the turn with AddPotez2, OcistiSvaPolja and the pct1/pct2 swap.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unlike the GD, DG and G handlers below, this one checks no prerequisite cell, so lSKenta can
    ''' be written at any point in the game.
    ''' </summary>
    Private Sub lSKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSKenta.Click

        ' Any runtime error from here on jumps to klk instead of escaping the click event, for
        ' example CInt on a non-numeric label or a failure inside ScoreKenta.
        On Error GoTo klk

        ' a stays at its default of 0 when the prompt below is never shown, and 0 is not
        ' MsgBoxResult.No, so a full set of chosen dice goes straight on to scoring.
        Dim a As MsgBoxResult

        ' A hidden pct1 means it is not this board's turn.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set true at the end of every write, so it allows only one write per turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lSKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Najava and SlNajava both block this cell with the same message.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' If any of l1..l5 has an empty Tag, the player gets a Yes/No prompt, and Yes scores with
        ' the tags as they are.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            a = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreKenta gets the throw count from lBacanje and the five die tags. Its result is later
        ' summed with CInt, so a non-numeric value sends control to klk.
        lSKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSKenta, "Kenta")
        ' The score is added to the S subtotal, while lZbir3 and lZBIR are rebuilt from their
        ' parts instead of incremented. For example, with lZbir1 = 120, lZbir2 = 85 and lZbir3 =
        ' 300, lZBIR becomes 505.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the writes left in the game. On the last one, GameOver2 gets both totals
        ' and both player names, and the handler exits before the sound, the move log and the turn
        ' swap.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' AddPotez2 receives the form, the clicked cell, the updated column subtotal and both sum
        ' labels. The remaining arguments are fixed values for this kind of cell.
        AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' To hand over the turn, the throw count drops to 0, cBacaj is re-enabled, Upisano locks
        ' further writes, OcistiSvaPolja clears the fields, and the marker moves from pct1 to
        ' pct2.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' The klk path repeats the normal hand-over, so an error still uses up the turn and one of the
' BrPoteza moves.
klk:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' Written last, so a cell that failed to score is non-empty and is rejected by the filled
        ' check on later clicks, unless the game has just ended above.
        lSKenta.Text = "0"

    End Sub

    ''' <summary>
    ''' The flow matches lSKenta_Click, but this handler accumulates into lZ3GD and has one extra
    ''' gate.
    ''' </summary>
    Private Sub lGDKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDKenta.Click

        On Error GoTo klk

        Dim a As MsgBoxResult

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGDKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This cell only opens once lGDTriling holds a value.
        If lGDTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            a = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then
            Exit Sub
        End If

        lGDKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDKenta, "Kenta")
        ' Only lZ3GD grows here, but the lZbir3 rebuild still reads all eight column subtotals, so
        ' the section sum reflects every column.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

klk:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' The error path itself adds nothing to lZ3GD; this 0 only marks the cell as used.
        lGDKenta.Text = "0"

    End Sub

    ''' <summary>
    ''' Mirrors lGDKenta_Click, but is gated on lDGFul and accumulates into lZ3DG.
    ''' </summary>
    Private Sub lDGKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGKenta.Click

        On Error GoTo klk

        Dim a As MsgBoxResult

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDGKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' lDGFul must already be filled before this cell accepts a score.
        If lDGFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            a = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then
            Exit Sub
        End If

        lDGKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGKenta, "Kenta")
        ' This updates only the DG subtotal, so lZ3DG must hold a number before the first write.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

klk:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lDGKenta.Text = "0"

    End Sub

    ''' <summary>
    ''' Gated on lGFul and accumulating into lZ3G; otherwise it follows the same steps as the other
    ''' three handlers.
    ''' </summary>
    Private Sub lGKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGKenta.Click

        On Error GoTo klk

        Dim a As MsgBoxResult

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' lGFul must already be filled before this cell accepts a score.
        If lGFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            a = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then
            Exit Sub
        End If

        lGKenta.Text = mDetermine1.ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGKenta, "Kenta")
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        ' Even on the final write, lGKenta, lZ3G and both sums are updated before GameOver2 reads
        ' lZBIR.
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

klk:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' The 0 marks the cell as used; nothing further is added to lZ3G on this path.
        lGKenta.Text = "0"

    End Sub

End Class
