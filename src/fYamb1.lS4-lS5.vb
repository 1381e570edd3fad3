' Handles clicks on two score fields: lS4 receives the sum of every 4, and lS5 the sum of every 5,
' among the Tags of l1 through l5. Both handlers take the same path. They reject the click using
' shared flags in mMain, fill the empty field, and recompute the column total lZS and then lZbir1
' and lZBIR. They then count down mMain.BrPoteza and either end the game or record the move
' through mPonistiUpis.AddPotez1 and reset for the next throw. Setting mMain.Upisano to True
' closes the turn, so later clicks are refused until other code clears it.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lS4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lS4.Click
        ' Any conversion failure below, such as CType on a total label holding non-numeric text,
        ' jumps to ex, which still ends the turn.
        On Error GoTo ex

        ' The three guards run in this order, so a finished turn is reported before an announced
        ' field, and any of them leaves the form untouched.
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When at least one Tag is set, z keeps its default value, which is not MsgBoxResult.No,
        ' so the entry proceeds without asking; only an explicit No cancels.
        Dim z As MsgBoxResult
        If (l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "") Then
            z = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If (z = MsgBoxResult.No) Then Exit Sub

        Dim tmp As String
        tmp = "4"

        With lS4

            ' A field that already has text is never overwritten; this check follows the prompt
            ' above, so the user may confirm and still be refused.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Starting from 0 means a field with no matching Tag is written as 0 rather than left
            ' empty, which still uses it up. Each matching label adds 4: Tags 4, 4, 2, 4, 6 give
            ' 12.
            .Text = "0"
            If l1.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l2.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l3.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l4.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l5.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            'Boja pozadine labele
            mMain.SetColor(lS4, "4")
        End With

        ' The column total is rebuilt from the six fields, skipping empty ones, so it never
        ' depends on its previous value.
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS1.Text, Integer)
        If lS2.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS2.Text, Integer)
        If lS3.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS3.Text, Integer)
        If lS4.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS4.Text, Integer)
        If lS5.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS5.Text, Integer)
        If lS6.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS6.Text, Integer)

        ' The bonus of 30 applies only once all six fields are filled and their sum is at least
        ' 60: 63 becomes 93, while a full column summing 59 gets none.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CType(lZS.Text, Integer) >= 60 Then lZS.Text = CType(lZS.Text, Integer) + 30
        End If

        ' Every column total label must hold an integer here; an empty one makes CType throw and
        ' sends control to ex.
        lZbir1.Text = CType(lZD.Text, Integer) + CType(lZS.Text, Integer) + CType(lZGD.Text, Integer) + CType(lZDG.Text, Integer) + CType(lZG.Text, Integer) + CType(lZR.Text, Integer) + CType(lZSN.Text, Integer) + CType(lZN.Text, Integer)
        lZBIR.Text = CType(lZbir1.Text, Integer) + CType(lZbir2.Text, Integer) + CType(lZbir3.Text, Integer)

        ' Each completed entry lowers the move counter; at 0 the grand total and player name go to
        ' GameOver, skipping the sound, undo record and reset below.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If (mMain.BrPoteza = 0) Then
            mMain.GameOver(CType(lZBIR.Text, Integer), lPlayer.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' The undo record is taken only after all totals are updated, passing the recalculated
        ' labels and the clicked field in sender.
        mPonistiUpis.AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the throw count and enabling cBacaj prepares the next throw, while Upisano
        ' blocks another entry this turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()
        Exit Sub

ex:
        ' The same end-of-turn steps run here, so a failed entry still consumes a move and closes
        ' the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If (mMain.BrPoteza = 0) Then
            mMain.GameOver(CType(lZBIR.Text, Integer), lPlayer.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()
        ' Writing 0 after OcistiSvaPolja marks the field as used however far its sum got; lZS is
        ' not recomputed from it here.
        lS4.Text = "0"
        Exit Sub

    End Sub

    ''' <summary>
    ''' Same flow as lS4_Click with tmp set to 5, so each label whose Tag is 5 adds 5: Tags 5, 1, 5,
    ''' 5, 5 give 20.
    ''' </summary>
    Private Sub lS5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lS5.Click
        On Error GoTo ex

        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim z As MsgBoxResult
        If (l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "") Then
            z = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If (z = MsgBoxResult.No) Then Exit Sub

        Dim tmp As String
        tmp = "5"

        With lS5

            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"
            If l1.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l2.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l3.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l4.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            If l5.Tag = tmp Then
                .Text = CType(.Text, Integer) + CType(tmp, Integer)
            End If
            'Boja pozadine labele
            mMain.SetColor(lS5, "5")
        End With

        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS1.Text, Integer)
        If lS2.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS2.Text, Integer)
        If lS3.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS3.Text, Integer)
        If lS4.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS4.Text, Integer)
        If lS5.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS5.Text, Integer)
        If lS6.Text <> "" Then lZS.Text = CType(lZS.Text, Integer) + CType(lS6.Text, Integer)

        ' Both handlers apply the same bonus rule, so whichever field completes the column
        ' triggers the +30 check.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CType(lZS.Text, Integer) >= 60 Then lZS.Text = CType(lZS.Text, Integer) + 30
        End If

        lZbir1.Text = CType(lZD.Text, Integer) + CType(lZS.Text, Integer) + CType(lZGD.Text, Integer) + CType(lZDG.Text, Integer) + CType(lZG.Text, Integer) + CType(lZR.Text, Integer) + CType(lZSN.Text, Integer) + CType(lZN.Text, Integer)
        lZBIR.Text = CType(lZbir1.Text, Integer) + CType(lZbir2.Text, Integer) + CType(lZbir3.Text, Integer)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If (mMain.BrPoteza = 0) Then
            mMain.GameOver(CType(lZBIR.Text, Integer), lPlayer.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()
        Exit Sub

ex:
        ' As in lS4_Click, an error still costs a move, records the undo entry and ends the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If (mMain.BrPoteza = 0) Then
            mMain.GameOver(CType(lZBIR.Text, Integer), lPlayer.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez1(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        mMain.Upisano = True

        OcistiSvaPolja()
        ' The field ends as 0 whatever point the error interrupted.
        lS5.Text = "0"
        Exit Sub

    End Sub

End Class
