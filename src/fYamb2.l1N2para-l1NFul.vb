' Four click handlers fill one of four cells in the "l1" N column of the second player's
' scorecard. Each runs when pct2 is visible, the player has not yet written a score, and either
' nothing is announced and lBacanje reads "1" or this cell is the one marked "N". The cell is
' scored from the Tag values of l1 through l5 by a ScoreX helper. The result is added into l1Z3N,
' then l1Zbir3 and l1ZBIR are rebuilt, and the move counter BrPoteza drops by one. The game then
' either ends through GameOver2 or the move is logged with AddPotez2, the shared flags are reset
' and the turn passes to pct1.
Partial Public Class fYamb2
	Inherits System.Windows.Forms.Form

 ''' <summary>
 ''' The checks run in a fixed order and each one exits quietly after at most one message box, so no
 ''' state has changed before scoring starts. A set RightButton flag swallows exactly one click and
 ''' clears itself without any message.
 ''' </summary>
 Private Sub l1N2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1N2para.Click
	Dim m1 As MsgBoxResult
	' From here on, any runtime error jumps to L0. That includes a Score helper failing or CInt
	' meeting non-numeric label text. The turn still ends there, with this cell scored as 0.
	On Error GoTo L0
	 If Not pct2.Visible Then
		MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
		Exit Sub
	 End If
	 If Upisano = True Then
		MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
		Exit Sub
	 End If
	 If RightButton = True Then
		RightButton = False
		Exit Sub
	 End If

	 If SlNajava = True Then
		MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
		Exit Sub
	 End If
	 ' With no announcement, a cell can be filled only while lBacanje shows "1". With an
	 ' announcement, only the cell showing "N" accepts the click.
	 If Not Najava And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Najava And Not l1N2para.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 ' The cell accepts a click only when it is empty or holds the announcement marker "N". Any
	 ' other text means it already has a score.
	 If Not l1N2para.Text = "" And Not l1N2para.Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
	 ' The confirmation appears only when all five Tags are empty. If at least one is set, scoring
	 ' goes ahead without asking.
	 If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
		m1 = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
	 End If
	 ' When no prompt was shown, m1 keeps its default of 0, which does not equal No. Only an
	 ' explicit No answer cancels the write.
	 If m1 = MsgBoxResult.No Then Exit Sub

	 l1N2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
	 l1N2para.ForeColor = Color.Yellow
	 SetColor(l1N2para, "2para")
	 ' This is a running sum. For example, if l1Z3N shows 30 and the cell scores 18, l1Z3N becomes
	 ' 48.
	 l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1N2para.Text)
	 ' The section total is recomputed from all eight column subtotals rather than incremented, so
	 ' every one of those labels must hold integer text.
	 l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
	 l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
	 BrPoteza -= 1
	 ' When the last move is used up, control leaves straight after GameOver2. The sound, the move
	 ' log and the turn handoff below are skipped.
	 If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
	 sndPlay("upis.wav")
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 ' Resetting lBacanje to 0 and clearing Najava and Upisano (after it has blocked further
	 ' writes) prepares the state for the next player. Swapping pct2 for pct1 is what makes the
	 ' first check refuse further clicks here.
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
	 Upisano = True
	 OcistiSvaPolja()
	 pct2.Visible = False
	 pct1.Visible = True
   Exit Sub
' The error path first repeats the move bookkeeping and handoff from the normal path. It does not
' add anything to l1Z3N, l1Zbir3 or l1ZBIR.
L0:
	 MsgBox(Err.Description, MsgBoxStyle.Critical)
	 BrPoteza -= 1
	 If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
	 sndPlay("upis.wav")
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
	 Upisano = True
	 OcistiSvaPolja()
	 pct2.Visible = False
	 pct1.Visible = True
	 ' The cell is forced to "0" only after the handoff. This makes it read as filled, so the
	 ' "Polje je popunjeno" check blocks it from then on.
	 l1N2para.Text = "0"
	 l1N2para.ForeColor = Color.Yellow
 End Sub

 ''' <summary>
 ''' This handler follows l1N2para_Click step for step; only the scorer ScoreTriling and the
 ''' SetColor key differ.
 ''' </summary>
 Private Sub l1NTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NTriling.Click
	Dim m1 As MsgBoxResult
	On Error GoTo L0
	 If Not pct2.Visible Then
		MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
		Exit Sub
	 End If
	 If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
			Exit Sub
	 End If
	 If RightButton = True Then
			RightButton = False
			Exit Sub
	 End If
	 If SlNajava = True Then
		MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
		Exit Sub
	 End If
	 If Not Najava And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Najava And Not l1NTriling.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Not l1NTriling.Text = "" And Not l1NTriling.Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
	 ' As for the pair cell, the prompt fires only when every Tag is empty.
	 If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
		m1 = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
	 End If
	 If m1 = MsgBoxResult.No Then Exit Sub

	 l1NTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
	 l1NTriling.ForeColor = Color.Yellow
	 SetColor(l1NTriling, "Triling")
	 l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NTriling.Text)
	 l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
	 l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
	 BrPoteza -= 1
	 If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
	 sndPlay("upis.wav")
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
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
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
	 Upisano = True
	 OcistiSvaPolja()
	 pct2.Visible = False
	 pct1.Visible = True
	 l1NTriling.Text = "0"
	 l1NTriling.ForeColor = Color.Yellow
 End Sub

 ''' <summary>
 ''' This handler differs from the pair and three-of-a-kind handlers in two ways: it prompts when
 ''' any single Tag is empty, and it passes the roll counter to the scorer.
 ''' </summary>
 Private Sub l1NKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NKenta.Click
	Dim m1 As MsgBoxResult
	On Error GoTo L0
	 If Not pct2.Visible Then
		MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
		Exit Sub
	 End If
	 If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
			Exit Sub
	 End If
	 If RightButton = True Then
			RightButton = False
			Exit Sub
	 End If
	 If SlNajava = True Then
		MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
		Exit Sub
	 End If
	 If Not Najava And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Najava And Not l1NKenta.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Not l1NKenta.Text = "" And Not l1NKenta.Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
	 ' Or is used here instead of And, so one unset Tag among the five is enough to raise the
	 ' confirmation.
	 If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
		m1 = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
	 End If
	 If m1 = MsgBoxResult.No Then Exit Sub

	 ' ScoreKenta also receives the text of lBacanje, which still holds the current roll counter
	 ' because it is reset only later, after the move is logged.
	 l1NKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
	 l1NKenta.ForeColor = Color.Yellow
	 SetColor(l1NKenta, "Kenta")
	 l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NKenta.Text)
	 l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
	 l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
	 BrPoteza -= 1
	 If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
	 sndPlay("upis.wav")
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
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
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
	 Upisano = True
	 OcistiSvaPolja()
	 pct2.Visible = False
	 pct1.Visible = True
	 l1NKenta.Text = "0"
	 l1NKenta.ForeColor = Color.Yellow
 End Sub

 ''' <summary>
 ''' This handler mirrors l1NKenta_Click, including the prompt on any empty Tag, but scores through
 ''' ScoreFul, which receives only the five Tag values.
 ''' </summary>
 Private Sub l1NFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NFul.Click
	Dim m1 As MsgBoxResult
	On Error GoTo L0
	 If Not pct2.Visible Then
		MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
		Exit Sub
	 End If
	 If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
			Exit Sub
	 End If
	 If RightButton = True Then
			RightButton = False
			Exit Sub
	 End If
	 If SlNajava = True Then
		MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
		Exit Sub
	 End If
	 If Not Najava And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Najava And Not l1NFul.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
	 If Not l1NFul.Text = "" And Not l1NFul.Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
	 If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
		m1 = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
	 End If
	 If m1 = MsgBoxResult.No Then Exit Sub


	 l1NFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
	 l1NFul.ForeColor = Color.Yellow
	 SetColor(l1NFul, "Ful")
	 ' A failing ScoreFul result or CInt conversion here lands in L0. There the cell becomes "0"
	 ' and l1Z3N keeps its previous value.
	 l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NFul.Text)
	 l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
	 l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
	 BrPoteza -= 1
	 If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
	 sndPlay("upis.wav")
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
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
	 AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
	 lBacanje.Text = 0
	 cBacaj.Enabled = True
	 Najava = False
	 Upisano = True
	 OcistiSvaPolja()
	 pct2.Visible = False
	 pct1.Visible = True
	 ' As in the other handlers, the yellow colour marks the forced zero as a written score,
	 ' matching the colour used on the normal path.
	 l1NFul.Text = "0"
	 l1NFul.ForeColor = Color.Yellow
 End Sub

End Class
