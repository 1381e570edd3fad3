' Handles clicks on two score cells of the second player's first column, writing the current dice
' into the cell. Each handler first checks the turn and the throw state. It then sums the selected
' dice that match the cell's value and rebuilds the column and grand totals from the label texts.
' Finally it spends one move and either ends the game or hands the turn back through the shared
' flags and indicator images. Both handlers rely on form state shared with the rest of the partial
' class: Upisano, Najava, SlNajava, BrPoteza and the dice Tags.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1R1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R1.Click
        Dim r As MsgBoxResult
        ' Any runtime error, such as CInt on a blank or non-numeric label, jumps to err. That path
        ' still spends the move and passes the turn.
        On Error GoTo err
        ' The guards run in order and each shows a message and exits, so nothing is written unless
        ' every check passes.
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Not lBacanje.Text = "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' r keeps its default value when at least one die is selected, so the next line exits only
        ' after an explicit No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then r = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If r = MsgBoxResult.No Then Exit Sub
        Dim it As String = "1"
        With l1R1
            If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Each die whose Tag equals the cell value adds that value. For example, Tags
            ' "1","1","3","","1" give 3.
            .Text = "0"
            If l1.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l2.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l3.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l4.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l5.Tag = it Then .Text = CInt(.Text) + CInt(it)
            SetColor(l1R1, "1")
        End With
        ' The column total is rebuilt from all six cells each time rather than adjusted, so the
        ' order in which cells are filled does not matter.
        l1ZR.Text = "0"
        If Not l1R1.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If Not l1R2.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If Not l1R3.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If Not l1R4.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If Not l1R5.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If Not l1R6.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        ' The +30 bonus applies only once all six cells are filled. For example, a sum of 62
        ' becomes 92, while 59 stays 59.
        If Not l1R1.Text = "" And Not l1R2.Text = "" And Not l1R3.Text = "" And Not l1R4.Text = "" And Not l1R5.Text = "" And Not l1R6.Text = "" Then
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If
        ' Every part total must already hold a number, or CInt raises and control goes to err.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' This total depends on l1R1, so only this handler recomputes it. It is the Max minus Min
        ' difference times the ones cell: Max 25, Min 8 and ones 4 give 68, which the bonus raises
        ' to 98.
        If Not l1RMax.Text = "" And Not l1RMin.Text = "" And Not l1R1.Text = "" Then
            ' When Min is not below Max, the product is forced to 0 instead of going negative.
            If CInt(l1RMin.Text) >= CInt(l1RMax.Text) Then
                l1Z2R.Text = "0"
            ElseIf l1R1.Text = "0" Then
                l1Z2R.Text = "0"
            Else
                l1Z2R.Text = (CInt(l1RMax.Text) - CInt(l1RMin.Text)) * CInt(l1R1.Text)
                If CInt(l1Z2R.Text) >= 60 Then l1Z2R.Text = CInt(l1Z2R.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the moves left. At zero the game ends and the turn handover below is
        ' skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The flags and the second-total labels passed here tell AddPotez2 that this cell also
        ' changed l1Z2R.
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, True, False, l1Z2R, l1Zbir2, l1Z2R.Text, True)
        ' The throw counter and button are reset, and Upisano blocks a second write in this turn.
        ' The indicators then swap so that the other player's guard passes.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The error path repeats the move bookkeeping and then stores 0 in the clicked cell.
err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, True, False, l1Z2R, l1Zbir2, l1Z2R.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1R1.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as l1R1_Click with value 2, except that this cell does not feed the second column
    ''' total.
    ''' </summary>
    Private Sub l1R2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R2.Click
        Dim r As MsgBoxResult
        On Error GoTo err
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Not lBacanje.Text = "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then r = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If r = MsgBoxResult.No Then Exit Sub
        Dim it As String = "2"
        With l1R2
            If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l2.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l3.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l4.Tag = it Then .Text = CInt(.Text) + CInt(it)
            If l5.Tag = it Then .Text = CInt(.Text) + CInt(it)
            SetColor(l1R2, "2")
        End With
        l1ZR.Text = "0"
        If Not l1R1.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If Not l1R2.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If Not l1R3.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If Not l1R4.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If Not l1R5.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If Not l1R6.Text = "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        If Not l1R1.Text = "" And Not l1R2.Text = "" And Not l1R3.Text = "" And Not l1R4.Text = "" And Not l1R5.Text = "" And Not l1R6.Text = "" Then
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If
        ' Only the first total and the grand total change here, because l1R2 takes no part in the
        ' Max/Min product.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Nothing and "0" are passed in place of the second-total labels, since this cell does not
        ' affect them.
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' After an error this cell is left holding 0, whatever partial sum was written before the
        ' failure.
        l1R2.Text = "0"
    End Sub

End Class
