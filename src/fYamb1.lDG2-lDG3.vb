' Scores the second and third cells of one column on the game form, each of which can be filled
' only after the cell above it. A click on lDG2 or lDG3 first checks the shared turn flags
' Upisano, Najava and SlNajava and the order of the cells. It then writes the sum of the dice
' whose Tag equals the cell's face value. Next it rebuilds the lZDG column total, with a 30-point
' bonus, and the lZbir1 and lZBIR grand totals. Last it uses up one move from BrPoteza and either
' ends the game or records the entry for undo and resets the form for the next throw.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Checks run in a fixed order: entry already made this turn, either announce flag set, lDG1
    ''' still empty, no dice selected, and cell already filled. Only when all of them pass does
    ''' scoring start.
    ''' </summary>
    Private Sub lDG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG2.Click
        Dim s As String
        Dim msg As MsgBoxResult

        On Error GoTo Errors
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
        If lDG1.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A Tag is non-empty only for a selected die, so this asks whether to go on and score a
        ' zero.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' msg keeps its default value when no prompt was shown, so only an explicit No from the
        ' user cancels the click.
        If msg = MsgBoxResult.No Then Exit Sub
        s = "2"
        With lDG2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Each selected die whose Tag equals s adds its value. Tags "2","2","5","","2" give
            ' 0+2+2+2 = 6.
            .Text = "0"
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            SetColor(lDG2, "2")
        End With
        ' The column total is rebuilt from every filled cell each time, so it never depends on
        ' earlier running sums.
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        ' The bonus applies only once all six cells hold a value. A total of 62 becomes 92, while
        ' 59 stays 59.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If
        ' Every one of these totals labels must already hold a number, because an empty Text makes
        ' CInt raise and sends control to Errors.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the entries left. At zero the game ends here, and the sound, undo record
        ' and form reset are skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The clicked cell and the three totals labels it changed are stored, so that mPonistiUpis
        ' can take back this entry.
        Call mPonistiUpis.AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting the throw count, enabling the roll button and setting Upisano end the turn. A
        ' second click is then refused until the flag is cleared.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call Me.OcistiSvaPolja()

        Exit Sub
' Any runtime error in the handler, for example CInt on non-numeric text, is shown to the user.
' The turn is still used up, just as a normal entry would use it.
Errors:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        Call mPonistiUpis.AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()

        ' This runs only when moves remain, and after the fields are cleared. It forces the cell
        ' to "0" so the entry counts as filled.
        lDG2.Text = "0"
    End Sub

    ''' <summary>
    ''' Works like lDG2_Click, but it needs lDG2 filled first and scores threes.
    ''' </summary>
    Private Sub lDG3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG3.Click
        Dim s As String
        Dim msg As MsgBoxResult
        On Error GoTo Errors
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
        If lDG2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then Exit Sub
        s = "3"
        With lDG3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            ' With threes, Tags "3","3","3","1","" give 9.
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            SetColor(lDG3, "3")
        End With
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        Call mPonistiUpis.AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call Me.OcistiSvaPolja()
        Exit Sub
' This path mirrors the one in lDG2_Click and also uses up a move after an error.
Errors:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        Call mPonistiUpis.AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call Me.OcistiSvaPolja()

        ' As in lDG2_Click, this is reached only when the game has not ended, and it marks lDG3 as
        ' filled with a zero score.
        lDG3.Text = "0"
    End Sub

End Class
