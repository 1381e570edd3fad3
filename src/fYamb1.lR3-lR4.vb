' Scores the row fields for face values 3 and 4 from a single click each. A click is accepted only
' when nothing has been written this turn, no announcement is pending, and exactly one throw has
' been made; then the field gets the face value times the number of Tags on l1 to l5 that match
' it. The handler recomputes the lZR column total, with its bonus, and then the lZbir1 and lZBIR
' sums. It then uses up one move from the shared BrPoteza counter, and either ends the game or
' records the move and resets the throw state. The form flags Upisano, Najava and SlNajava are
' shared with the rest of the form and gate every write.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region "lR3_Click"
    Private Sub lR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR3.Click

        ' Any runtime error below, such as CInt on non-numeric label text, jumps to L0, which
        ' still uses up the move.
        On Error GoTo L0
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

        ' msb keeps its default value, which is not No, when the prompt below is skipped, so the
        ' No check only stops the write when the user actually answered No.
        Dim msb As MsgBoxResult

        ' Writing to this field is only allowed right after the first throw of a turn.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msb = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If msb = MsgBoxResult.No Then Exit Sub

        Dim vr As String = "3"

        With lR3


            ' A filled field is left untouched and no move is used up.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            ' Starting at "0" lets CInt add to it, and writes a zero when no Tag matches, which
            ' still counts as filling the field.
            .Text = "0"

            ' Example: Tags "3","3","5","3","" add 3 three times, so the field becomes 9.
            If l1.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l2.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l3.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l4.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l5.Tag = vr Then .Text = CInt(.Text) + CInt(vr)

            SetColor(lR3, "3")

        End With

        'Redovi
        lZR.Text = "0"
        ' Empty fields are skipped so CInt never sees an empty string.
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)

        ' The 30 bonus applies only when all six fields are filled; for example 3+8+9+16+20+24 =
        ' 80 is at least 60, so lZR becomes 110.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then
                lZR.Text = CInt(lZR.Text) + 30
            End If
        End If


        'Zbir1
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' The grand total is the sum of the three column sums, so lZbir1 must be updated before
        ' this line.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move the game ends here, before the sound, AddPotez1 and the reset of the
        ' throw state.
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' The assignment converts 0 to the text "0", which puts the throw count back to zero so
        ' the next turn starts with a fresh first throw.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano set to True makes every write handler refuse further clicks until it is cleared.
        Upisano = True
        OcistiSvaPolja()

        Exit Sub

L0:
        ' After showing the error, the handler finishes the move the same way as the normal path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        ' This runs after OcistiSvaPolja, so the field ends as "0" and counts as filled.
        lR3.Text = "0"
    End Sub
#End Region

#Region "lR4_Click"
    ''' <summary>
    ''' Same steps as lR3_Click but for face 4, so a change to one handler should be made to the
    ''' other as well.
    ''' </summary>
    Private Sub lR4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR4.Click

        On Error GoTo L0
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

        Dim msb As MsgBoxResult

        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msb = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If msb = MsgBoxResult.No Then Exit Sub

        Dim vr As String = "4"

        With lR4


            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            .Text = "0"

            ' Example: Tags "4","4","4","","1" give 4+4+4 = 12.
            If l1.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l2.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l3.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l4.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l5.Tag = vr Then .Text = CInt(.Text) + CInt(vr)

            SetColor(lR4, "4")

        End With

        'Redovi
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)

        ' The bonus check reads lR4 after its new value has been added, so filling the last of the
        ' six fields can trigger the bonus.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then
                lZR.Text = CInt(lZR.Text) + 30
            End If
        End If


        'Zbir1
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        ' The error path decrements BrPoteza too, so a failed write still counts toward the end of
        ' the game.
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        ' As with lR3, the field is forced to "0" after the reset, so it cannot be filled again.
        lR4.Text = "0"
    End Sub
#End Region

End Class
