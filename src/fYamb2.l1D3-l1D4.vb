' Scores the player marked by the visible pct2 into the third and fourth cells of one scorecard
' column, where each cell gets the sum of the chosen dice showing that face. Each handler refuses
' the click unless pct2 is shown, no entry was made this turn, no announcement is pending, the
' cell above is filled and this cell is empty. It then rebuilds the column subtotal, the row of
' eight subtotals and the grand total. Next it counts down the shared move counter and either ends
' the game or logs the move, resets throwing, clears the fields and hands the turn to pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes threes into this cell; l1D4_Click below does the same for fours, differing only in
    ''' the face and the cell above it.
    ''' </summary>
    Private Sub l1D3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1D3.Click
		On Error GoTo ErrHand
		If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
		If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
		If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
		If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
		' Cells fill strictly downward, so this one opens only after l1D2 holds a value.
		If l1D2.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
		Dim Msg As MsgBoxResult
		' Msg stays at its default unless the prompt runs, so only an explicit No stops an entry
		' with no dice chosen.
		If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
		If Msg = MsgBoxResult.No Then Exit Sub
		Dim Iznos As String = "3"
		With l1D3
			If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
			.Text = "0"
			' Each die whose Tag equals the face adds the face once, so tags "3","3","5","3",""
			' give 0+3+3+3 = 9.
			If l1.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l2.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l3.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l4.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l5.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			SetColor(l1D3, "3")
		End With
		' The subtotal is rebuilt from every non-empty face cell rather than increased, so an
		' earlier value in it is never counted twice.
		l1ZD.Text = "0"
		If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
		If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
		If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
		If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
		If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
		If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
		' All eight column subtotals must already hold numbers, because CInt on an empty Text
		' raises an error and sends control to ErrHand.
		l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
		l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
		BrPoteza = BrPoteza - 1
		' On the last move GameOver2 gets both players' totals and the handler leaves before any
		' turn handover.
		If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
		sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
		' Resetting the throw counter and enabling cBacaj before OcistiSvaPolja prepares the next
		' player's throw.
		lBacanje.Text = 0 : cBacaj.Enabled = True
		Upisano = True
		Call OcistiSvaPolja()
		' Hiding pct2 and showing pct1 passes the turn; the first guard then rejects further
		' clicks here.
		pct2.Visible = False
		pct1.Visible = True
		Exit Sub
ErrHand:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		' After an error the move still counts and the turn passes exactly as on success.
		BrPoteza = BrPoteza - 1
		If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
		sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
		lBacanje.Text = 0 : cBacaj.Enabled = True
		Upisano = True
		Call OcistiSvaPolja()
		pct2.Visible = False
		pct1.Visible = True
		' Setting the cell to 0 last leaves it filled even after a failed entry, so the cell below
		' becomes available.
		l1D3.Text = "0"
	End Sub

	Private Sub l1D4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1D4.Click
		On Error GoTo ErrHand
		If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
		If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
		If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
		If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
		' The fours cell opens only after the threes cell is filled.
		If l1D3.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
		Dim Msg As MsgBoxResult
		If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
		If Msg = MsgBoxResult.No Then Exit Sub
		Dim Iznos As String = "4"
		With l1D4
			If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
			.Text = "0"
			' For example, tags "4","4","","4","4" make this cell 16.
			If l1.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l2.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l3.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l4.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			If l5.Tag = Iznos Then .Text = CInt(.Text) + CInt(Iznos)
			SetColor(l1D4, "4")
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
		BrPoteza = BrPoteza - 1
		If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
		sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
		lBacanje.Text = 0 : cBacaj.Enabled = True
		Upisano = True
		Call OcistiSvaPolja()
		pct2.Visible = False
		pct1.Visible = True
		Exit Sub
ErrHand:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		BrPoteza = BrPoteza - 1
		' The error path repeats the success steps so a failed entry cannot stall the game.
		If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
		sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
		lBacanje.Text = 0 : cBacaj.Enabled = True
		Upisano = True
		Call OcistiSvaPolja()
		pct2.Visible = False
		pct1.Visible = True
		' The cell is forced to 0, so it counts as filled for the next cell's order check.
		l1D4.Text = "0"
	End Sub

End Class
