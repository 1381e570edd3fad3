' Scores the two-pairs row of the second player's sheet in four columns; each handler covers one
' column and runs the same sequence. It checks the turn and cell state, computes the value with
' ScoreDvaPara from the five dice Tags, adds it to the column subtotal and recomputes the section
' and grand totals. It then uses one turn from BrPoteza and either ends the game through GameOver2
' or records the move with AddPotez2, resets the throw state and hands the turn to the first
' player. All handlers share the form-level state Upisano, Najava, SlNajava and BrPoteza with the
' rest of the class, and the visibility of pct1/pct2 marks whose turn it is.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column S handler; unlike the other three, it has no check on a neighbouring cell, so it can
    ''' be filled in any order.
    ''' </summary>
    Private Sub l1S2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1S2para.Click

        ' Any runtime error in the body, such as CInt failing on a non-numeric Text, jumps to
        ' GrEr, which still consumes the turn.
        On Error GoTo GrEr

        ' pct2 being visible is the only marker that it is this sheet's turn, so clicks during the
        ' other player's turn are rejected here.
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano blocks a second entry in the same turn until the roll logic clears it; this
        ' handler sets it once the write is done.
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' An empty Text is the sign of an unfilled cell, so a cell that already holds any value,
        ' including "0", cannot be overwritten.
        If Not l1S2para.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        ' While an announcement is pending from either flag, this cell is refused.
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' MSG stays at its default of 0 when at least one die is selected, which is not
        ' MsgBoxResult.No, so the flow continues without asking.
        Dim MSG As MsgBoxResult

        ' An empty Tag on all five dice means nothing was picked; the player may still confirm and
        ' write whatever ScoreDvaPara returns for empty input.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MSG = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MSG = MsgBoxResult.No Then Exit Sub

        ' The result goes straight into the cell Text and is converted with CInt below, so a
        ' non-numeric result would be sent to GrEr.
        l1S2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1S2para, "2para")
        ' Example: if l1Z3S shows 40 and the cell gets 18, l1Z3S becomes 58.
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1S2para.Text)
        ' The section total is rebuilt from all eight column subtotals instead of being
        ' incremented, so it always matches them.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' The grand total is then the sum of the three section totals, so this line must run after
        ' l1Zbir3 is updated.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts remaining entries; reaching 0 ends the game before the move is logged or
        ' the turn is passed.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' The column subtotal, section total and grand total are passed so the move can be
        ' recorded together with the labels it changed.
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resetting the throw counter and enabling the roll button lets the next player start a
        ' fresh turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        ' After the dice are cleared, swapping pct2 and pct1 hands the turn to the first player,
        ' which the turn check in the other sheet's handlers relies on.
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

' Recovery repeats the normal bookkeeping so the game keeps going: a turn is still consumed and
' passed on, and the cell is set to "0" so it counts as filled.
GrEr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' This runs last, after the turn has been passed; if GameOver2 was reached above, the cell
        ' keeps whatever Text it had.
        l1S2para.Text = "0"

    End Sub

    ''' <summary>
    ''' Column GD handler; same flow as the S handler, updating l1Z3GD.
    ''' </summary>
    Private Sub l1GD2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GD2para.Click

        On Error GoTo GrEr

        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not l1GD2para.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' GD may only be filled after l1GDMin in the same column holds a value.
        If l1GDMin.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim MSG As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MSG = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MSG = MsgBoxResult.No Then Exit Sub

        l1GD2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1GD2para, "2para")
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GD2para.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

GrEr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        l1GD2para.Text = "0"

    End Sub

    ''' <summary>
    ''' Column DG handler; same flow, updating l1Z3DG.
    ''' </summary>
    Private Sub l1DG2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DG2para.Click

        On Error GoTo GrEr

        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not l1DG2para.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' DG requires l1DGTriling to be filled first.
        If l1DGTriling.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim MSG As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MSG = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MSG = MsgBoxResult.No Then Exit Sub

        l1DG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1DG2para, "2para")
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DG2para.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

GrEr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        l1DG2para.Text = "0"

    End Sub

    ''' <summary>
    ''' Column G handler; same flow, updating l1Z3G.
    ''' </summary>
    Private Sub l1G2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1G2para.Click

        On Error GoTo GrEr

        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not l1G2para.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' G requires l1GTriling to be filled first.
        If l1GTriling.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim MSG As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MSG = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MSG = MsgBoxResult.No Then Exit Sub

        l1G2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(l1G2para, "2para")
        ' Only this column's subtotal changes; the section and grand totals are then recomputed
        ' from all subtotals as in the other handlers.
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1G2para.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

GrEr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' As in the other handlers, a failed write leaves a "0" so the cell cannot be chosen
        ' again.
        l1G2para.Text = "0"

    End Sub


End Class
