' Two click handlers on this form each write a score into one cell of a score sheet, which is
' shown while pct2 is visible. Each runs the same guard chain over shared state: the Upisano,
' RightButton, Dirigovano and Najava flags and the announcement label. It then computes the cell
' value from the five dice labels' Tag values and rebuilds the subtotals and grand total. Next it
' marks the cell as dirigovano and decrements BrPoteza, then either ends the game or records the
' move through mPonistiUpis.AddPotez4. Finally it clears the dice and hands the turn to the other
' panel. Each error handler repeats that bookkeeping and forces the cell to "0".
Imports System.ComponentModel
Imports IxriDor.mMain
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the sixes cell. The guards run in order; the RightButton check only clears a pending
    ''' flag and leaves the board untouched.
    ''' </summary>
    Private Sub l1N6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N6.Click
        On Error GoTo err_Renamed
        ' The click counts only while pct2 is shown; otherwise the player is told it is the other
        ' player's turn.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' With nothing announced, a write is allowed only when lBacanje shows "1". With an
        ' announcement, only the announced cell, here "6", accepts it.
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNajava.Text <> "6" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub


        Dim n As MsgBoxResult
        ' n keeps its default unless the prompt appears, so the next line cancels only when the
        ' player answers No to the empty-selection warning.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then n = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If n = MsgBoxResult.No Then Exit Sub
        ' tagi is both the face matched and the points added per matching die.
        Dim tagi As String = "6"
        With l1N6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"

            ' Adds 6 for each die whose Tag is "6". For example, tags 6, 6, 2, 6 and "" give 18.
            ' The text round-trips through implicit string/integer conversion.
            If l1.Tag = tagi Then .Text = CInt(.Text) + CInt(tagi)
            If l2.Tag = tagi Then .Text = CInt(.Text) + CInt(tagi)
            If l3.Tag = tagi Then .Text = CInt(.Text) + CInt(tagi)
            If l4.Tag = tagi Then .Text = CInt(.Text) + CInt(tagi)
            If l5.Tag = tagi Then .Text = CInt(.Text) + CInt(tagi)

            mMain.SetColor(l1N6, "6")
        End With
        ' The subtotal is rebuilt from scratch over all six cells on each write, skipping empty
        ' ones.
        l1ZN.Text = "0"
        If l1N1.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)

        ' The bonus applies only when all six cells are filled. A subtotal of 60 or more gets 30
        ' added: 3+6+9+12+15+18 = 63 becomes 93.
        If l1N1.Text <> "" And l1N2.Text <> "" And l1N3.Text <> "" And l1N4.Text <> "" And l1N5.Text <> "" And l1N6.Text <> "" Then
            If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30
        End If

        ' Section total is the sum of eight column subtotals; every label must hold an integer or
        ' CInt raises and control jumps to err_Renamed.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
            CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        ' The grand total adds the three section totals.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        ' Marks the cell with "D", records its name in lDirigovana and sets Dirigovano, which the
        ' guard above checks on later clicks.
        lDR6.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "6"
        lDR6.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        ' BrPoteza counts the remaining moves. At zero, GameOver4 receives both players' totals
        ' and the undo record and turn reset are skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        ' Stores the move for undo with the clicked cell, its subtotal, section total and grand
        ' total; the last flag is True here and False in the two-pairs handler.
        mPonistiUpis.AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counters, re-enables the throw buttons and clears the announcement.
        ' Setting Upisano makes a second write in the same turn fail the guard.
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Hands the turn over by swapping which panel is visible, then empties the dice and
        ' disables selection.
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' With exactly two moves left, if CheckDirigovana returns True the turn comes straight
        ' back to this sheet.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                sndPlay("dirig.wav")
            End If

        End If
        Exit Sub
' Any runtime error lands here and, after showing its text, performs the same marking, move count,
' undo record and turn hand-off as the normal path.
err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        lDR6.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "6"
        lDR6.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        mPonistiUpis.AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' Only on the error path is the cell forced to "0", after the bookkeeping; totals already
        ' written before the error stay as they are.
        l1N6.Text = "0"
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the two-pairs cell. The guards match the sixes handler, except the already-filled
    ''' check runs before the empty-selection prompt.
    ''' </summary>
    Private Sub l1N2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N2para.Click
        On Error GoTo err_Renamed
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNajava.Text <> "2 para" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1N2para.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        Dim n As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then n = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If n = MsgBoxResult.No Then Exit Sub
        ' The cell value comes from mDetermine1.ScoreDvaPara applied to the five dice tags.
        l1N2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        mMain.SetColor(l1N2para, "2para")
        ' Unlike the sixes path, this subtotal is incremented by the new value instead of rebuilt,
        ' and no bonus rule applies.
        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1N2para.Text)
        ' Recomputes the third section's total from its eight subtotals.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + _
            CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        lDR2para.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "2 para"
        lDR2para.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        ' The undo record points at the third section's subtotal and total labels.
        mPonistiUpis.AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If

        End If

        Exit Sub
' Error path mirroring the normal one; it reports the error and then repeats the marking, move
' count and hand-off.
err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        lDR2para.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "2 para"
        lDR2para.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        mPonistiUpis.AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' The cell is set to "0" last, after the undo record has already been stored.
        l1N2para.Text = "0"
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If

        End If
    End Sub

End Class
