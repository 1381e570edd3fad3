' Scores the dice into the twos and threes cells of a column and then ends the turn. Each handler
' refuses to write when a write was already made this turn or when Najava or SlNajava is set.
' Otherwise it fills its empty cell from the selected dice and rebuilds the section total lZS, the
' column total lZbir1 and the grand total lZBIR. It then decrements BrPoteza, calling GameOver
' when the count reaches zero and otherwise logging the move and re-enabling throwing. A runtime
' error reports itself and still ends the turn, with the cell set to 0.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS2.Click
        ' Any error below, including CInt failing on a non-numeric label, jumps to Err, so the
        ' turn is used up even when scoring fails.
        On Error GoTo Err

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' res keeps its default value 0, which is not vbNo, so the check below lets the write go
        ' ahead when at least one die is selected.
        Dim res As MsgBoxResult

        ' A die's Tag holds its face value as text while it is selected and is empty otherwise; a
        ' write with no die selected scores 0.
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
            res = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If res = vbNo Then
            Exit Sub
        End If

        Dim vr As String = "2"

        With lS2
            ' A filled cell is rejected before any state changes, so the player can still choose
            ' another field.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
                ' Each die is tested on its own, so the cell gets the face value times the number
                ' of matching dice; tags "2","5","2","","2" give 6.
                If l1.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l2.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l3.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l4.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l5.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If

                SetColor(lS2, "2")
            End If
        End With

        ' The section total is rebuilt from every filled cell, so the order in which cells were
        ' filled does not matter.
        lZS.Text = "0"

        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        ' The 30-point bonus applies only when all six cells are filled and their sum reaches 60;
        ' 62 becomes 92, while 59 stays 59.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        End If

        ' lZS must be updated first because lZbir1 adds it to the column's seven other subtotals,
        ' and lZBIR then adds the three column totals.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        ' On the last move the game ends here, so the move is not logged, Upisano is not set and
        ' the dice are not cleared.
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        Exit Sub
' The handler repeats the end-of-turn steps so that a failed write still counts as a move, and
' only then writes 0 into the cell.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lS2.Text = "0"
    End Sub
    Private Sub lS3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS3.Click
        On Error GoTo Err

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim res As MsgBoxResult

        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
            res = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If res = vbNo Then
            Exit Sub
        End If

        ' Same flow as lS2_Click but with the face value 3, so a pair of threes scores 6 here.
        Dim vr As String = "3"

        With lS3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
                If l1.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l2.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l3.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l4.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If
                If l5.Tag = vr Then
                    .Text = CInt(.Text) + CInt(vr)
                End If

                SetColor(lS3, "3")
            End If
        End With

        lZS.Text = "0"

        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lS3.Text = "0"
    End Sub

End Class
