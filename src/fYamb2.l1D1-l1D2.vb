' Records a score in the first two rows of the l1D column of a two-player Yamb form when those
' cells are clicked; GameOver2 pairs this l1-prefixed grid with lPlayer2. Each handler first
' checks the turn through pct2's visibility and the shared Upisano, Najava and SlNajava flags. It
' then adds up the selected dice whose Tag equals the row's value and rebuilds the column total
' l1ZD, the section sum l1Zbir1 and the grand total l1ZBIR. Finally it counts down the shared
' BrPoteza and ends the game at zero. Otherwise it records the move, resets the throw counter and
' hands the turn over by hiding pct2 and showing pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "1"
    ''' <summary>
    ''' Writes the ones row; it needs no ordering check because it is the first row of the column.
    ''' </summary>
    Private Sub l1D1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1D1.Click
        Dim MsgRez As MsgBoxResult
        On Error GoTo Error_Handler
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' MsgRez keeps its default of zero unless this prompt runs, so the No check below stops
        ' the write only when no die was selected and the user declined.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then MsgRez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If MsgRez = MsgBoxResult.No Then Exit Sub

        Dim vrednost As String
        vrednost = "1"

        With l1D1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starting at 0 marks the cell as filled even when no selected die matches; e.g. tags
            ' 1, 3, 1, 5, 1 give 1+1+1 = 3.
            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(l1D1, "1")
        End With

        ' The column total is rebuilt from all six cells, skipping empty ones, so it is right in
        ' any fill state; e.g. 3 and 6 in the first two rows with the rest empty give 9.
        l1ZD.Text = "0"

        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)

        ' Every label read here must hold integer text, otherwise CInt throws and control jumps to
        ' Error_Handler.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' At zero, GameOver2 receives both grand totals and both names, and the turn handover
        ' below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, True, False, l1Z2D, l1Zbir2, l1Z2D.Text, True)

        ' Setting Upisano blocks a second write in the same turn until other code clears it.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' A runtime error still uses up the move and passes the turn exactly as success does; afterwards
' the cell is forced to 0, except when the game ends here.
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, True, False, l1Z2D, l1Zbir2, l1Z2D.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        l1D1.Text = "0"

    End Sub
#End Region

#Region "2"
    Private Sub l1D2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1D2.Click
        Dim MsgRez As MsgBoxResult
        On Error GoTo Error_Handler
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Keeps the column filled from the top: row 2 is refused while row 1 is empty.
        If l1D1.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then MsgRez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If MsgRez = MsgBoxResult.No Then Exit Sub

        Dim vrednost As String
        vrednost = "2"

        With l1D2
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Example: tags 2, 2, 6, 2, 4 give 2+2+2 = 6.
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(l1D2, "2")
        End With

        l1ZD.Text = "0"

        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' Unlike row 1, this call passes Nothing, Nothing and "0" where row 1 passes l1Z2D,
        ' l1Zbir2 and its text, and its two flags are swapped.
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' The cell ends at 0 only after the turn has already passed to the other player.
        l1D2.Text = "0"

    End Sub
#End Region

End Class
