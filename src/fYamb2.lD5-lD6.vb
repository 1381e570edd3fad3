' Two click handlers write a score into the fifth and sixth cells of the column whose total is
' held in lZD. Each one checks whose turn it is and the state flags, and requires the cell above
' to be filled. It then sums the dice whose Tag matches the cell's number and rebuilds the column
' total, lZbir1 and the grand total lZBIR. After that it decrements BrPoteza and either ends the
' game through GameOver2 or passes the turn by swapping pct1 and pct2. If a runtime error occurs,
' the Err_ path shows the message and still runs the same turn-ending steps.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

Private Sub lD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD5.Click
' Any failed CInt conversion jumps to Err_, which still uses up the move.
On Error GoTo Err_

' The handlers act only while pct1 is shown, and they hide it when the turn ends.
If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
' Cells fill top to bottom, so lD5 accepts a write only after lD4 has text.
If lD4.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
' With no dice selected, the player may continue anyway, and the cell then scores 0.
If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
Dim msg As MsgBoxResult
msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
If msg = MsgBoxResult.No Then Exit Sub
End If

Dim Str As String
Str = "5"
With Me.lD5
If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
' The cell starts at 0 and gains 5 for each Tag equal to "5". For example, Tags "5","2","5","5",""
' give 15.
.Text = "0"
If l1.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l2.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l3.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l4.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l5.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
SetColor(lD5, "5")
End With
' The column total is recomputed from all six cells, with empty ones skipped.
lZD.Text = "0"
If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
' All eight totals must hold integer text, or CInt throws and control goes to Err_.
lZbir1.Text = CInt(lZD.Text) + _
CInt(lZS.Text) + _
CInt(lZGD.Text) + _
CInt(lZDG.Text) + _
CInt(lZG.Text) + _
CInt(lZR.Text) + _
CInt(lZSN.Text) + _
CInt(lZN.Text)
lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
' BrPoteza counts the moves left. At zero the game ends and the turn handover below is skipped.
BrPoteza = BrPoteza - 1
If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
sndPlay("upis.wav")
Call AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
lBacanje.Text = 0
cBacaj.Enabled = True
' Setting Upisano makes the check at the top refuse a second write this turn.
Upisano = True
Call OcistiSvaPolja()
pct1.Visible = False
pct2.Visible = True
Exit Sub

' The error path repeats the handover, so a move is counted even when scoring failed.
Err_:
MsgBox(Err.Description, MsgBoxStyle.Critical)
BrPoteza = BrPoteza - 1
If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
sndPlay("upis.wav")
Call AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
lBacanje.Text = 0
cBacaj.Enabled = True
Upisano = True
Call OcistiSvaPolja()
pct1.Visible = False
pct2.Visible = True
' The cell is set to 0 only after the handover, and the totals are not recalculated for it.
lD5.Text = "0"
End Sub

Private Sub lD6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD6.Click
On Error GoTo Err_

If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
' lD6 is the last cell and is accepted only once lD5 has text.
If lD5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
Dim msg As MsgBoxResult
msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
If msg = MsgBoxResult.No Then Exit Sub
End If

Dim Str As String
Str = "6"
With Me.lD6
If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
.Text = "0"
If l1.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l2.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l3.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l4.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
If l5.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
SetColor(lD6, "6")
End With
lZD.Text = "0"
If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
' Bonus rule: a column total of 60 or more gains 30. For example, 58 stays 58 and 63 becomes 93.
' In this file only lD6's handler applies it.
If CInt(lZD.Text) >= 60 Then lZD.Text = CInt(lZD.Text) + 30
lZbir1.Text = CInt(lZD.Text) + _
CInt(lZS.Text) + _
CInt(lZGD.Text) + _
CInt(lZDG.Text) + _
CInt(lZG.Text) + _
CInt(lZR.Text) + _
CInt(lZSN.Text) + _
CInt(lZN.Text)
lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
BrPoteza = BrPoteza - 1
If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
sndPlay("upis.wav")
Call AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
lBacanje.Text = 0
cBacaj.Enabled = True
Upisano = True
Call OcistiSvaPolja()
pct1.Visible = False
pct2.Visible = True
Exit Sub

Err_:
MsgBox(Err.Description, MsgBoxStyle.Critical)
BrPoteza = BrPoteza - 1
If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
sndPlay("upis.wav")
Call AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
lBacanje.Text = 0
cBacaj.Enabled = True
Upisano = True
Call OcistiSvaPolja()
pct1.Visible = False
pct2.Visible = True
' Marking the cell 0 keeps the fill-order checks working even after a failed write.
lD6.Text = "0"
End Sub
End Class
