' Handles clicks on two score cells of the game sheet, lD6 and lS1, and writes the dice result
' into the clicked cell. Each handler first runs a set of guards, then sums the dice whose Tag
' equals the cell's face value. It then recomputes the column total with its bonus and the section
' and grand totals. Last, it ends the turn through shared form state: BrPoteza, Upisano, lBacanje
' and cBacaj. When no moves are left, GameOver is called instead of the normal turn-end steps.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form


    Private Sub lD6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD6.Click
        ' Any runtime error, such as CInt on a non-numeric label, jumps to err_, which still ends
        ' the turn.
        On Error GoTo err_:
        Dim odgovor As MsgBoxResult
        Dim vrednost As String = "6"
        ' Upisano, Najava and SlNajava each block a write, so only one write is allowed per throw,
        ' and none while an announcement is pending.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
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
        ' The D column fills in order, so row 6 is refused until row 5 holds a value.
        If lD5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        ' odgovor keeps its default value when the prompt was not shown, so the handler only stops
        ' on an explicit No.
        If odgovor = MsgBoxResult.No Then Exit Sub
        With lD6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starts from zero and adds 6 for each die tagged "6". For example, dice tagged 6, 6,
            ' 3, 6 and 1 give 18.
            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(lD6, "6")
        End With
        ' Rebuilds the column total from every filled cell, skipping empty ones, instead of adding
        ' to the old total.
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        ' Bonus of 30 at 60 or more. For example, 3+8+12+16+15+18 = 72, so the total becomes 102.
        If CInt(lZD.Text) >= 60 Then lZD.Text = CInt(lZD.Text) + 30
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the writes that remain. When it reaches zero, GameOver replaces the
        ' normal turn-end steps.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Exit Sub
' The error path repeats the turn-end sequence and then forces the clicked cell to "0".
err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        ' This runs after OcistiSvaPolja, so the cell keeps the zero value.
        lD6.Text = "0"
    End Sub


    Private Sub lS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS1.Click
        On Error GoTo err_:
        Dim odgovor As MsgBoxResult
        Dim vrednost As String = "1"
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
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
        ' Unlike lD6, this handler does not check whether a preceding cell is filled.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odgovor = MsgBoxResult.No Then Exit Sub
        With lS1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(lS1, "1")
        End With
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        ' In this column the 30 bonus is granted only when all six cells are filled.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' The second-section value needs lSMax, lSMin and lS1 all filled. Until then lZ2S keeps
        ' its previous text.
        If lSMax.Text <> "" And lSMin.Text <> "" And lS1.Text <> "" Then
            ' The value is zero when the minimum is not below the maximum, or when the ones cell
            ' scored zero.
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
            ElseIf lS1.Text = "0" Then
                lZ2S.Text = "0"
            Else
                ' Difference times the ones cell. For example, max 28, min 8 and ones 3 give 60,
                ' which becomes 90 with the bonus on the next line.
                lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                If CInt(lZ2S.Text) >= 60 Then lZ2S.Text = CInt(lZ2S.Text) + 30
            End If
        End If
        ' lZbir2 sums the second-section totals in the same way lZbir1 sums the first-section
        ' totals.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZS, lZbir1, lZBIR, True, False, lZ2S, lZbir2, lZ2S.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        Exit Sub
err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZS, lZbir1, lZBIR, True, False, lZ2S, lZbir2, lZ2S.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        ' As in lD6, the failed cell is set to zero after the turn has been closed.
        lS1.Text = "0"
    End Sub


End Class
