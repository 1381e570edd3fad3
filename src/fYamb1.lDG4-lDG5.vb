' Handles clicks on the fourth and fifth cells of the lDG score column. Each of these cells scores
' the sum of the dice that show the cell's face value. Both handlers follow the same path: they
' refuse the click if a score was already entered this turn, an announcement is pending, the cell
' above is still empty or the cell itself is filled. Otherwise they write the score, rebuild the
' column total with its bonus, recompute the grand totals and close the turn. Closing the turn
' decrements BrPoteza and calls GameOver at zero; otherwise it records the move through AddPotez1,
' re-enables rolling, sets Upisano and clears the dice. Upisano, Najava, SlNajava and BrPoteza are
' form-level state these handlers read and set.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the fours cell. It accepts a click only after lDG3 holds a value, so lDG4 and lDG5
    ''' are filled in order.
    ''' </summary>
    Private Sub lDG4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDG4.Click
        ' Any runtime error, such as CInt failing on a label whose text is not a number, jumps to
        ' Greska, which still ends the turn.
        On Error GoTo Greska

        ' x keeps its default value unless the no-dice prompt is shown, so the later No check
        ' stops the click only when the player declined that prompt.
        Dim x As MsgBoxResult
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Either announcement flag being set stops the click before anything is written.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        'proveri da li je polje na redu
        If lDG3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        'proveri da li je bilo kockica
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' An empty Tag on every die means no die values are available; if the player confirms,
            ' the cell is written as 0.
            x = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "" & _
                           "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If x = MsgBoxResult.No Then Exit Sub

        ' dbr is both the face compared against each die's Tag and the amount added for each
        ' match.
        Dim dbr As String = "4"
        With lDG4
            'provera da li je polje vec popunjeno
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            ' Starting from 0 and adding the face value once per matching die gives count times
            ' face; for tags 4, 4, 2, 4, 6 the cell becomes 12.
            .Text = "0"

            If l1.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l2.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l3.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l4.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l5.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If

            SetColor(lDG4, "4")
        End With

        ' The column total is rebuilt from scratch over all six cells, skipping empty ones, so it
        ' is correct whichever cell was just written.
        lZDG.Text = "0"
        If lDG1.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        End If
        If lDG2.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        End If
        If lDG3.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        End If
        If lDG4.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        End If
        If lDG5.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        End If
        If lDG6.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        End If
        ' The 30-point bonus applies only once all six cells are filled and their sum is at least
        ' 60; a sum of 62 becomes 92, while 59 stays 59.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then
                lZDG.Text = CInt(lZDG.Text) + 30
            End If
        End If

        ' lZbir1 adds the eight column totals and lZBIR adds the three partial sums. Every one of
        ' these labels must already hold a number, or CInt raises an error and control goes to
        ' Greska.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Each write uses up one move. When BrPoteza reaches zero, GameOver gets the final total
        ' and the turn bookkeeping below is skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the roll counter, re-enabling the roll button and setting Upisano together end
        ' the turn; further cell clicks are refused while Upisano is set.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        Exit Sub
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the turn-ending steps so a failed write still consumes the move,
        ' then sets the cell to 0 after the dice are cleared. If the game ends here, the cell does
        ' not receive that final 0.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        lDG4.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lDG4_Click, with face value 5 and lDG4 as the cell that must be filled first;
    ''' for tags 5, 5, 5, 1, 3 the cell becomes 15.
    ''' </summary>
    Private Sub lDG5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDG5.Click
        On Error GoTo Greska

        Dim x As MsgBoxResult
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

        'proveri da li je polje na redu
        If lDG4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        'proveri da li je bilo kockica
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            x = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "" & _
                           "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If x = MsgBoxResult.No Then Exit Sub

        Dim dbr As String = "5"
        With lDG5
            'provera da li je polje vec popunjeno
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            .Text = "0"

            If l1.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l2.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l3.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l4.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If
            If l5.Tag = dbr Then
                .Text = CInt(.Text) + CInt(dbr)
            End If

            SetColor(lDG5, "5")
        End With

        ' The column total and bonus are recomputed exactly as in lDG4_Click, so a change to the
        ' bonus rule has to be made in both handlers.
        lZDG.Text = "0"
        If lDG1.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        End If
        If lDG2.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        End If
        If lDG3.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        End If
        If lDG4.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        End If
        If lDG5.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        End If
        If lDG6.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        End If
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then
                lZDG.Text = CInt(lZDG.Text) + 30
            End If
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        Exit Sub
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        ' A cell holding 0 counts as filled, so the filled check refuses any later click on it.
        lDG5.Text = "0"
    End Sub

End Class
