' Handles clicks on two cells of a dice-scoring form, lDG6 and lG6, which enter the sum of sixes
' among the five dice l1 to l5 into that cell. Each handler first checks the shared turn flags,
' the cell that must already be filled, and the dice selection. It then writes the cell,
' recomputes the cell's column sum and the grand total, and consumes one move from BrPoteza. When
' BrPoteza reaches zero, GameOver is called. Otherwise the roll state is reset and Upisano is set,
' so no second entry can be made until that flag is cleared elsewhere.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lDG6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lDG6.Click
        On Error GoTo Error_

        ' Any one of these flags blocks the entry. Upisano being set means this turn's entry was
        ' already made.
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell is only accepted once lDG5 holds a value.
        If lDG5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        ' A Tag left as Nothing compares equal to "" here, so dice that were never tagged count as
        ' unselected.
        If l1.Tag = "" And _
            l2.Tag = "" And _
            l3.Tag = "" And _
            l4.Tag = "" And _
            l5.Tag = "" Then
            Dim itm = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If itm = MsgBoxResult.No Then Exit Sub
        End If


        Dim ItemValue = "6"

        With lDG6
            ' This is checked after the prompt, so a filled cell can still show the "no dice"
            ' question first.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub

            Else
                ' The cell starts at 0 and gains 6 for each die whose Tag is "6". For example,
                ' tags "6","6","3","6","" give 18. With no sixes the cell holds 0, which still
                ' counts as filled.
                .Text = "0"
                If l1.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l2.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l3.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l4.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l5.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)

                'boje
                SetColor(lDG6, "6")

            End If
        End With

        'zbir donji gornji
        lZDG.Text = "0"

        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)

        ' The bonus applies only when all six cells of this column are filled. For example, a sum
        ' of 62 becomes 92, while 59 stays 59.
        If lDG1.Text <> "" And _
        lDG2.Text <> "" And _
        lDG3.Text <> "" And _
        lDG4.Text <> "" And _
        lDG5.Text <> "" And _
        lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If

        'zbir
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' The grand total adds all three columns and is the score passed to GameOver.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        ' At game end the handler exits before the sound, AddPotez1 and the turn reset.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' This resets the throw counter and re-enables rolling for the next turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        Exit Sub

Error_:
        ' After any error in the steps above, the move is still consumed and the turn is closed
        ' the same way as on success.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        ' If the game did not end, the cell is forced to "0" even if the error left it empty or
        ' partly summed.
        lDG6.Text = "0" 'stavio još
    End Sub

    Private Sub lG6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lG6.Click
        On Error GoTo Error_

        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell is only accepted once lGMax holds a value.
        If lGMax.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" And _
            l2.Tag = "" And _
            l3.Tag = "" And _
            l4.Tag = "" And _
            l5.Tag = "" Then
            Dim itm = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If itm = MsgBoxResult.No Then Exit Sub
        End If


        Dim ItemValue = "6"
        With lG6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub

            Else
                ' The cell starts at 0 and adds 6 per die tagged "6", the same as lDG6.
                .Text = "0"
                If l1.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l2.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l3.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l4.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)
                If l5.Tag = ItemValue Then .Text = CInt(.Text) + CInt(ItemValue)

                'boje
                SetColor(lG6, "6")

            End If
        End With

        'zbir gornji
        lZG.Text = "0"

        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        'zbir
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        ' Reaching zero moves ends the game here, skipping the turn reset below.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        Exit Sub

Error_:
        ' The error path still consumes a move and then sets lG6 to "0" when the game continues.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        lG6.Text = "0" 'stavio još
    End Sub

End Class
