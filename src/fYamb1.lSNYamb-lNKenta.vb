' Handles clicks on four scoring cells of the Yamb sheet: lSNYamb in one column, and lN2para,
' lNTriling and lNKenta in another. Each handler runs the same chain of guards on the shared flags
' Upisano, RightButton, Najava and SlNajava and on the throw counter lBacanje. It then scores the
' dice tags l1 to l5 with a Score function and adds the result to the column total, the
' third-section sum lZbir3 and the grand total lZBIR. Ending a move decrements BrPoteza and calls
' GameOver at zero; otherwise it records the move with AddPotez1, resets the throw state and sets
' Upisano. A runtime error jumps to a label that still ends the move and writes 0 into the cell.
Imports System.IO.File
Imports System.IO.StreamReader
Imports System.IO.StreamWriter
Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports IxriDor.mDetermine1
Imports IxriDor.mMain

Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Writes a Yamb score into lSNYamb. The guards are checked in order, and the first one that
	''' matches shows a message and leaves every total untouched.
	''' </summary>
	Private Sub lSNYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSNYamb.Click
		Dim OdgovorPopunjena As MsgBoxResult
		On Error GoTo GREXAMB
		' Upisano stays set after an entry, so only one cell can be written per move until
		' something outside this code clears it.
		If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
		Else
			' A pending RightButton flag swallows this click: it is cleared and nothing is scored.
			If RightButton = True Then
				RightButton = False
			Else
				If Najava = True Then
					MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
				Else
					' Passes only when SlNajava is set or on the first throw. For example,
					' SlNajava False with lBacanje "1" passes, but with "2" it stops here.
					If SlNajava = False And lBacanje.Text <> "1" Then
						MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
					Else
						If lSNYamb.Text <> "" Then
							MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
						Else
							' Or means the prompt appears if even one die has an empty tag.
							If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
								OdgovorPopunjena = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

							End If
							' OdgovorPopunjena keeps its default of 0 when no prompt was shown,
							' which equals neither Yes nor No, so only an explicit No cancels.
							If OdgovorPopunjena = MsgBoxResult.No Then
								Exit Sub
							End If
							lSNYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
							SetColor(lSNYamb, "Yamb")
							' The label texts are parsed with CInt and the sum is written back as
							' text. For example, lZ3SN "20" plus a cell score of "50" gives "70".
							lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSNYamb.Text)
							' lZbir3 is rebuilt from all eight column totals instead of being
							' incremented, so it stays consistent with whatever those labels hold.
							lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
							lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
							BrPoteza -= 1
							' On the last move the handler returns right after GameOver, so the
							' sound, AddPotez1 and the flag resets below do not run.
							If BrPoteza = 0 Then
								GameOver(lZBIR.Text, lPlayer.Text)
								Exit Sub
							End If
							sndPlay("upis.wav")
							' AddPotez1 receives the clicked cell together with the column,
							' section and grand total labels it may need to record or restore.
							AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
							lBacanje.Text = 0
							cBacaj.Enabled = True
							' SN is hidden and SlNajava cleared here; the N-column handlers clear
							' Najava instead.
							SN.Visible = False
							SlNajava = False
							Upisano = True
							OcistiSvaPolja()
							Exit Sub
						End If
					End If
				End If
			End If
		End If
		Exit Sub
' Any runtime error, such as CInt on non-numeric label text or a failure inside ScoreYamb, lands
' here. The move is still consumed, exactly as on success.
GREXAMB:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		BrPoteza -= 1
		If BrPoteza = 0 Then
			GameOver(lZBIR.Text, lPlayer.Text)
			Exit Sub
		End If
		sndPlay("upis.wav")
		AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
		lBacanje.Text = 0
		cBacaj.Enabled = True
		SN.Visible = False
		SlNajava = False
		Upisano = True
		OcistiSvaPolja()
		' The cell is forced to "0" after the fields are cleared, but no total is increased. On
		' the GameOver path this line is not reached.
		lSNYamb.Text = "0"
	End Sub

	''' <summary>
	''' Writes a two-pairs score into lN2para. It mirrors the lSNYamb handler, but rejects the click
	''' when SlNajava is set and requires Najava or the first throw.
	''' </summary>
	Private Sub lN2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN2para.Click
		Dim OdgovorPopunjena As MsgBoxResult
		On Error GoTo GREX
		If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
		Else
			If RightButton = True Then
				RightButton = False
			Else
				If SlNajava = True Then
					MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
				Else
					If Najava = False And lBacanje.Text <> "1" Then
						MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
					Else
						' While Najava is set, only a cell whose text is "N" is accepted, so the
						' marked cell is the only one that can be written.
						If Najava = True And lN2para.Text <> "N" Then
							MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
						Else
							' An empty cell or one marked "N" counts as free, and any other text
							' counts as already filled.
							If lN2para.Text <> "" And lN2para.Text <> "N" Then
								MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
							Else
								' And means the prompt appears only when no die at all has a tag,
								' so a partial selection is scored without asking.
								If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
									OdgovorPopunjena = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
								End If
								If OdgovorPopunjena = MsgBoxResult.No Then
									Exit Sub
								End If
								lN2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
								' Yellow is applied before SetColor, which may still change the
								' colour based on the "2para" key.
								lN2para.ForeColor = Color.Yellow
								SetColor(lN2para, "2para")
								lZ3N.Text = CInt(lZ3N.Text) + CInt(lN2para.Text)
								lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
								lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
								BrPoteza -= 1
								If BrPoteza = 0 Then
									GameOver(lZBIR.Text, lPlayer.Text)
									Exit Sub
								End If
								sndPlay("upis.wav")
								AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
								lBacanje.Text = 0
								cBacaj.Enabled = True
								' Only Najava is cleared here; SN visibility and SlNajava are left
								' as they were.
								Najava = False
								Upisano = True
								OcistiSvaPolja()
								Exit Sub
							End If
						End If
					End If
				End If
			End If
		End If
		Exit Sub
GREX:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		BrPoteza -= 1
		If BrPoteza = 0 Then
			GameOver(lZBIR.Text, lPlayer.Text)
			Exit Sub
		End If
		sndPlay("upis.wav")
		AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
		lBacanje.Text = 0
		cBacaj.Enabled = True
		Najava = False
		Upisano = True
		OcistiSvaPolja()
		lN2para.Text = "0"
		lN2para.ForeColor = Color.Yellow
	End Sub

	''' <summary>
	''' Writes a triling score into lNTriling, with the same guards, prompt rule and move ending as
	''' the lN2para handler.
	''' </summary>
	Private Sub lNTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNTriling.Click
		Dim OdgovorPopunjena As MsgBoxResult
		On Error GoTo GREX
		If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
		Else
			If RightButton = True Then
				RightButton = False
			Else
				If SlNajava = True Then
					MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
				Else
					If Najava = False And lBacanje.Text <> "1" Then
						MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
					Else
						If Najava = True And lNTriling.Text <> "N" Then
							MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
						Else
							If lNTriling.Text <> "" And lNTriling.Text <> "N" Then
								MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
							Else
								If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
									OdgovorPopunjena = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
								End If
								If OdgovorPopunjena = MsgBoxResult.No Then
									Exit Sub
								End If
								lNTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
								lNTriling.ForeColor = Color.Yellow
								SetColor(lNTriling, "Triling")
								lZ3N.Text = CInt(lZ3N.Text) + CInt(lNTriling.Text)
								lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
								lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
								BrPoteza -= 1
								If BrPoteza = 0 Then
									GameOver(lZBIR.Text, lPlayer.Text)
									Exit Sub
								End If
								sndPlay("upis.wav")
								AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
								lBacanje.Text = 0
								cBacaj.Enabled = True
								Najava = False
								Upisano = True
								OcistiSvaPolja()
								Exit Sub
							End If
						End If
					End If
				End If
			End If
		End If
		Exit Sub
GREX:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		BrPoteza -= 1
		If BrPoteza = 0 Then
			GameOver(lZBIR.Text, lPlayer.Text)
			Exit Sub
		End If
		sndPlay("upis.wav")
		AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
		lBacanje.Text = 0
		cBacaj.Enabled = True
		Najava = False
		Upisano = True
		OcistiSvaPolja()
		lNTriling.Text = "0"
		lNTriling.ForeColor = Color.Yellow
	End Sub

	''' <summary>
	''' Writes a Kenta score into lNKenta. Unlike the other N-column handlers, it prompts when any
	''' die is unselected.
	''' </summary>
	Private Sub lNKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNKenta.Click
		Dim OdgovorPopunjena As MsgBoxResult
		On Error GoTo GREX
		If Upisano = True Then
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
		Else
			If RightButton = True Then
				RightButton = False
			Else
				If SlNajava = True Then
					MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
				Else
					If Najava = False And lBacanje.Text <> "1" Then
						MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
					Else
						If Najava = True And lNKenta.Text <> "N" Then
							MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
						Else
							If lNKenta.Text <> "" And lNKenta.Text <> "N" Then
								MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
							Else
								If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
									OdgovorPopunjena = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

								End If
								If OdgovorPopunjena = MsgBoxResult.No Then
									Exit Sub
								End If
								' ScoreKenta also receives the current throw number from lBacanje,
								' so the same dice can score differently depending on the throw.
								lNKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
								lNKenta.ForeColor = Color.Yellow
								SetColor(lNKenta, "Kenta")
								lZ3N.Text = CInt(lZ3N.Text) + CInt(lNKenta.Text)
								lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
								lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
								BrPoteza -= 1
								If BrPoteza = 0 Then
									GameOver(lZBIR.Text, lPlayer.Text)
									Exit Sub
								End If
								sndPlay("upis.wav")
								AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
								lBacanje.Text = 0
								cBacaj.Enabled = True
								Najava = False
								Upisano = True
								OcistiSvaPolja()
								Exit Sub
							End If
						End If
					End If
				End If
			End If
		End If
		Exit Sub
GREX:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		BrPoteza -= 1
		If BrPoteza = 0 Then
			GameOver(lZBIR.Text, lPlayer.Text)
			Exit Sub
		End If
		sndPlay("upis.wav")
		AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
		lBacanje.Text = 0
		cBacaj.Enabled = True
		Najava = False
		Upisano = True
		OcistiSvaPolja()
		' As in the other error paths, the cell shows 0 and the column total is left unchanged.
		lNKenta.Text = "0"
		lNKenta.ForeColor = Color.Yellow
	End Sub
End Class
