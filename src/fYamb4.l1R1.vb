' Handles a click on the l1R1 score cell. It first checks the turn and move-state flags, then
' writes the sum of the selected dice showing 1 and recomputes the l1 column totals. After that it
' either ends the game or hands the turn from pct2 to pct1. A selected die is marked by its Tag
' holding the face value, so scoring reads Tag, not Text. BrPoteza counts the remaining writes and
' drives both the last-move rule and game over.
Option Strict Off
Option Explicit On

Imports System.Math

Partial Public Class fYamb4
	Inherits System.Windows.Forms.Form

	Private Sub l1R1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1R1.Click
		On Error GoTo eH
		
		' When no question is asked, Result keeps its default value, which is not MsgBoxResult.No,
		' so the later check stops the click only after an explicit No.
		Dim Result As MsgBoxResult
		
		If pct2.Visible = False Then
			MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
			Exit Sub
			
		ElseIf Upisano = True Then 
			MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
			Exit Sub
			
		ElseIf Najava = True Then 
			MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
			Exit Sub
			
		ElseIf Dirigovano = True Then 
			MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
			Exit Sub
			
		ElseIf lBacanje.Text <> "1" And BrPoteza > 1 Then 
			MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
			Exit Sub
			
		ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then 
			Result = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
		End If
		
		If Result = MsgBoxResult.No Then Exit Sub
		
		Dim br As String
		
		br = "1"
		
		With l1R1
			
			If .Text <> "" Then
				MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
				Exit Sub
			Else
				' The cell starts from "0" so that CInt has a number to read; Option Strict Off
				' lets the integer sums be assigned straight back into Text.
				.Text = "0"
			End If
			
			' Each die tagged "1" adds 1; for example, tags 1, 1, 3, empty, 1 give 3.
			If l1.Tag = br Then .Text = CInt(.Text) + CInt(br)
			If l2.Tag = br Then .Text = CInt(.Text) + CInt(br)
			If l3.Tag = br Then .Text = CInt(.Text) + CInt(br)
			If l4.Tag = br Then .Text = CInt(.Text) + CInt(br)
			If l5.Tag = br Then .Text = CInt(.Text) + CInt(br)
			
			' On the final move, a cell filled after any throw other than the first scores 0.
			If BrPoteza = 1 And lBacanje.Text <> "1" Then .Text = "0"
			
			SetColor(l1R1, "1")
			
		End With
		
		' The column sum is rebuilt from scratch over all six upper cells, skipping any that are
		' empty.
		l1ZR.Text = "0"
		If l1R1.Text <> "" Then
			l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
		End If
		If l1R2.Text <> "" Then
			l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
		End If
		If l1R3.Text <> "" Then
			l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
		End If
		If l1R4.Text <> "" Then
			l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
		End If
		If l1R5.Text <> "" Then
			l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
		End If
		If l1R6.Text <> "" Then
			l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
		End If
		
		' The 30 bonus needs all six cells filled and a sum of at least 60; for example, 62
		' becomes 92.
		If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
			If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
		End If
		
		l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
		
		' The second score is (Max - Min) times the ones value; for example, 28, 9 and 4 give 76,
		' and the bonus makes it 106. A Min not below Max, or a ones value of 0, gives 0.
		If l1RMax.Text <> "" And l1RMin.Text <> "" And l1R1.Text <> "" Then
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
		
		' The counter is decremented before the check, so the write that brings it to 0 calls
		' GameOver4 and skips the turn reset.
		BrPoteza = BrPoteza - 1
		
		If BrPoteza = 0 Then
			GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
			Exit Sub
		End If
		
		sndPlay("upis.wav")
		' The move is recorded with the recomputed cells before the dice and flags are cleared.
		AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, True, False, l1Z2R, l1Zbir2, l1Z2R.Text, True)
		
		lBacanje2.Text = 0
		lBacanje1.Text = 0
		cBacaj.Enabled = True
		cBacaj1.Enabled = True
		
		Upisano = True
		
		OcistiSvaPolja()
		bVecSeMenja = True
		
		pct2.Visible = False
		pct1.Visible = True
		
		lBacanje.Tag = ""
		l1.Text = ""
		l1.Tag = ""
		l2.Text = ""
		l2.Tag = ""
		l3.Text = ""
		l3.Tag = ""
		l4.Text = ""
		l4.Tag = ""
		l5.Text = ""
		l5.Tag = ""
		lBacanje.Text = "0"
		lNajava.Text = "Nema"
		cIzaberi.Enabled = False
		cIzaberi2.Enabled = False
		l1.Image = Nothing
		l2.Image = Nothing
		l3.Image = Nothing
		l4.Image = Nothing
		l5.Image = Nothing
		
		'---------Provjera dirigovanog i opcije duplog bacanja----------
		If BrPoteza = 2 Then
			If CheckDirigovana() = True Then
				pct1.Visible = False
				pct2.Visible = True
				MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
			End If
		End If
		
		Exit Sub
		
' A failed write still uses up the move: the same end-of-turn steps run, and the cell is forced to
' "0" at the end.
eH: 	MsgBox(Err.Description, MsgBoxStyle.Critical)
		
		BrPoteza = BrPoteza - 1
		
		If BrPoteza = 0 Then
			GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
			Exit Sub
		End If
		
		sndPlay("upis.wav")
		AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, True, False, l1Z2R, l1Zbir2, l1Z2R.Text, True)
		
		lBacanje2.Text = 0
		lBacanje1.Text = 0
		cBacaj.Enabled = True
		cBacaj1.Enabled = True
		
		Upisano = True
		
		OcistiSvaPolja()
		bVecSeMenja = True
		
		pct2.Visible = False
		pct1.Visible = True
		
		lBacanje.Tag = ""
		l1.Text = ""
		l1.Tag = ""
		l2.Text = ""
		l2.Tag = ""
		l3.Text = ""
		l3.Tag = ""
		l4.Text = ""
		l4.Tag = ""
		l5.Text = ""
		l5.Tag = ""
		lBacanje.Text = "0"
		lNajava.Text = "Nema"
		cIzaberi.Enabled = False
		cIzaberi2.Enabled = False
		l1.Image = Nothing
		l2.Image = Nothing
		l3.Image = Nothing
		l4.Image = Nothing
		l5.Image = Nothing
		
		
		'---------Provjera dirigovanog i opcije duplog bacanja----------
		If BrPoteza = 2 Then
			If CheckDirigovana() = True Then
				pct1.Visible = False
				pct2.Visible = True
				MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
			End If
		End If
		
		l1R1.Text = "0"
		
	End Sub
	
End Class
