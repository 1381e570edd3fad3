' Handles clicks on three scoring cells of the fYamb1 form: lS6, lGD6 and lGD5. Each handler
' refuses the write when Upisano, Najava or SlNajava is set or the cell already holds text.
' Otherwise it scores the cell as the sum of the selected dice whose Tag equals the cell's face,
' then recomputes the column total, lZbir1 and the grand total lZBIR. All three share the form's
' flags and the BrPoteza counter: a write ends the game through GameOver when the counter reaches
' zero, and otherwise records the move with AddPotez1 and sets Upisano so no second write is
' accepted. The GD cells accept writes only in sequence, with lGD6 after lGDMax and lGD5 after
' lGD6.
Partial Public Class fYamb1
    Inherits Form

    ''' <summary>
    ''' Writes the sixes cell of the S column. This column has no ordering check, so the cell can be
    ''' filled whenever it is empty.
    ''' </summary>
    Private Sub lS6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lS6.Click
        On Error GoTo Errors
        ' The guards run before anything changes, so a refused click leaves the board, BrPoteza
        ' and Upisano untouched.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If
        Dim msg As MsgBoxResult
        ' An empty Tag means the die is not selected. When no die is selected the player can still
        ' continue and write a score of 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' msg keeps its default value when no prompt was shown, which is not vbNo, so the write
        ' goes ahead whenever at least one die is selected.
        If msg = vbNo Then
            Return
        End If
        ' Each die's Tag holds its face as a string. The cell is the face times the number of
        ' matching dice, for example Tags 6, 6, 3, 6, 1 give 18.
        Dim i As String = "6"
        With lS6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Return
            Else
                .Text = "0"
                If l1.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l2.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l3.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l4.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l5.Tag = i Then .Text = CInt(.Text) + CInt(i)
            End If
            Call SetColor(lS6, "6")
        End With
        ' Rebuilds the S column total from scratch out of every filled cell instead of adding only
        ' the new score, so empty cells simply contribute nothing.
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        ' The bonus needs all six cells filled and a sum of at least 60. For example, a sum of 62
        ' becomes 92, while 59 stays 59.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If
        ' lZbir1 adds the eight column totals. lZBIR then adds lZbir1, lZbir2 and lZbir3, so every
        ' one of those labels must already hold a number, or CInt raises an error and control
        ' jumps to Errors.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Each accepted write uses up one move. When none remain, GameOver receives the grand
        ' total and the player name, and the end-of-turn steps below are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        ' Records the move with the S column total and the two sums. The remaining steps reset
        ' lBacanje to 0, re-enable cBacaj and block further writes until the next throw.
        Call AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' On any runtime error the turn still ends, with the same move count, recording and reset as the
' normal path.
Errors:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The failed cell is set to 0 only after AddPotez1 has run, and the column and grand
        ' totals are not recomputed here.
        lS6.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the sixes cell of the GD column. The GD column is filled in order starting from
    ''' lGDMax, so this cell comes right after it.
    ''' </summary>
    Private Sub lGD6_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lGD6.Click
        On Error GoTo Errors
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If
        ' Refuses the write until lGDMax holds a value. That is the ordering rule for this column.
        If lGDMax.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Return
        End If
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = vbNo Then
            Return
        End If
        Dim i As String = "6"
        With lGD6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Return
            Else
                .Text = "0"
                If l1.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l2.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l3.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l4.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l5.Tag = i Then .Text = CInt(.Text) + CInt(i)
            End If
            Call SetColor(lGD6, "6")
        End With
        ' Sums the GD column the same way as the S column, but there is no bonus for this column.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Same recovery as the other handlers: the error is shown and the turn is still closed.
Errors:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Leaves 0 in lGD6 so the cell counts as filled, which lets lGD5 become available next.
        lGD6.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the fives cell of the GD column. It is the next cell after lGD6 in the column's
    ''' order.
    ''' </summary>
    Private Sub lGD5_Click(ByVal sender As Object, ByVal e As EventArgs) Handles lGD5.Click
        On Error GoTo Errors
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If
        ' lGD5 is refused until lGD6 holds text. A 0 left by the error path also counts as filled
        ' here.
        If lGD6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Return
        End If
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = vbNo Then
            Return
        End If
        ' Only dice showing 5 count. For example, Tags 5, 2, 5, 5, 5 give 20.
        Dim i As String = "5"
        With lGD5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Return
            Else
                .Text = "0"
                If l1.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l2.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l3.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l4.Tag = i Then .Text = CInt(.Text) + CInt(i)
                If l5.Tag = i Then .Text = CInt(.Text) + CInt(i)
            End If
            Call SetColor(lGD5, "5")
        End With
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Errors:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' As with the other cells, the 0 written here on error is not included in lZGD until a
        ' later write recomputes the column.
        lGD5.Text = "0"
    End Sub


End Class
