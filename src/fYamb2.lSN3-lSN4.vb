' Two click handlers write a score into the third and fourth cells of the snake column for the
' player whose marker pct1 is shown. Each handler runs a chain of guards, then adds up the dice
' whose Tag matches the cell's number. It then rebuilds the snake total, adding a bonus when the
' column is full, and refreshes the first column sum and the overall total. Finally it either ends
' the game or hands the turn over. The handlers rely on shared state from the imported module and
' the form, namely Upisano, RightButton, Najava, SlNajava and BrPoteza. The error path repeats the
' end-of-turn steps, so a failed write still uses up the move.
Imports IxriDor.mMain
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lSN3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN3.Click
        '
        'handles snake column
        '
        Dim ans As MsgBoxResult
        ' Any runtime error, such as CInt on label text that is not a number, jumps to err1, and
        ' err1 still finishes the turn.
        On Error GoTo err1
        ' Only the first guard that matches fires, so their order matters; a hidden pct1 means the
        ' turn belongs to the other player.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            ' A pending right-button flag swallows exactly this click and is then cleared, so the
            ' next click is handled normally.
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            ' The column accepts a write only when it was announced (SlNajava) or on the first
            ' throw, when lBacanje reads "1".
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSN3.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
            '
            'Checking players decision:
            'he did not select any dice yet he clicked in table
            '
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' ans keeps its default unless this prompt runs, so the No check below can only stop
            ' the handler when the player declined here.
            ans = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
            '
            'IF the user hit yes we continue with the algorithm
            '
        End If
        '
        'If the player answered no we stop here
        '
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
        'Sum of the dice that show the cell's number
        '
        Dim Choice As String = "3"
        ' Each die whose Tag equals Choice adds 3; for example, tags 3, 3, 5, 3, 1 give 9, and no
        ' matching die leaves the "0" written just below.
        Dim cell As Label = lSN3
        cell.Text = "0"    'set label to nought
        If l1.Tag = Choice Then ' If dice 1 shows the number
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l2.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l3.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l4.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l5.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        '
        SetColor(lSN3, "3")
        cell = Nothing
        '
        'Calculation for snake
        '
        lZSN.Text = "0"
        ' The snake total is rebuilt from scratch over all six cells, skipping empty ones, so it
        ' stays right whatever order the cells are filled in.
        If lSN1.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        End If
        If lSN2.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        End If
        If lSN3.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        End If
        If lSN4.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        End If
        If lSN5.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        End If
        If lSN6.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)
        End If
        '
        'If the column is full the player gets bonus
        '
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            ' The bonus applies only once all six cells are filled; a sum of 64 becomes 94, while
            ' 58 stays 58.
            If CInt(lZSN.Text) >= 60 Then
                lZSN.Text = CInt(lZSN.Text) + CInt(30)
            End If
        End If
        '
        'Calculation for 1 colon with it's bonus
        '
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        '
        'Calculating total number
        '
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' BrPoteza counts the writes left; at zero, the game ends with both players' totals (lZBIR
        ' and l1ZBIR) and the hand-over below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The clicked label and the three refreshed totals (snake, first column, overall) are
        ' passed on to AddPotez2.
        AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' This resets the throw counter, re-enables throwing, hides SN, clears the announcement
        ' and marks the write as done, then swaps the pct1 and pct2 markers to pass the turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
err1:
        ' After showing the error, the same end-of-turn sequence runs as on success, so a failed
        ' write still costs a move and passes the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        ' Writing "0" last leaves the cell filled, so the filled guard rejects any later click on
        ' it.
        lSN3.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same flow as lSN3_Click for the fourth cell; only Choice, the cell tested by the
    ''' filled guard and the cell forced to "0" in err1 differ.
    ''' </summary>
    Private Sub lSN4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN4.Click
        Dim ans As MsgBoxResult
        On Error GoTo err1
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSN4.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
            '
            'Checking players decision:
            'he did not select any dice yet he clicked in table
            '
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' Answering Yes, or never seeing this prompt, lets the handler go on and write the
            ' sum.
            ans = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
            '
            'IF the user hit yes we continue with the algorithm
            '
        End If
        '
        'If the player answered no we stop here
        '
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If
        '
        'Sum of the dice that show the cell's number
        '
        Dim Choice As String = "4"
        ' Matching dice each add 4; for example, tags 4, 4, 4, 2, 6 give 12.
        Dim cell As Label = lSN4
        cell.Text = "0"    'set label to nought
        If l1.Tag = Choice Then ' If dice 1 shows the number
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l2.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l3.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l4.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        If l5.Tag = Choice Then
            cell.Text = CInt(cell.Text) + CInt(Choice)
        End If
        '
        SetColor(lSN4, "4")
        cell = Nothing
        '
        'Calculation for snake
        '
        lZSN.Text = "0"
        ' All six snake cells are summed again here, so a value written earlier by lSN3_Click is
        ' included.
        If lSN1.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        End If
        If lSN2.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        End If
        If lSN3.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        End If
        If lSN4.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        End If
        If lSN5.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        End If
        If lSN6.Text <> "" Then
            lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)
        End If
        '
        'If the column is full the player gets bonus
        '
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            ' The same rule as in lSN3_Click applies: a full column summing to 60 or more gains
            ' 30.
            If CInt(lZSN.Text) >= 60 Then
                lZSN.Text = CInt(lZSN.Text) + CInt(30)
            End If
        End If
        '
        'Calculation for 1 colon with it's bonus
        '
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        '
        'Calculating total number
        '
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' Decrementing before the zero test means the move that reaches zero ends the game without
        ' playing the sound or recording the move.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
err1:
        ' The error path mirrors the one in lSN3_Click and still consumes the move and hands the
        ' turn to the other player.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        ' Forcing "0" last leaves the fourth cell filled even when the sum failed partway through.
        lSN4.Text = "0"
    End Sub

End Class
