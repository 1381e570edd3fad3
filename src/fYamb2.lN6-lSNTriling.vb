' Three click handlers on a dice scoresheet form, each writing the current player's dice into one
' box: lN6 in the lN1–lN6 column, and lSN2para and lSNTriling in the column totalled by lZ3SN.
' Each handler runs a chain of guards (turn marker pct1, Upisano, RightButton, the announcement
' flags Najava and SlNajava, throw counter lBacanje), asks for confirmation when no die is
' selected, scores the box and recomputes the section and grand totals. It then decrements
' BrPoteza and calls GameOver2 at zero. Otherwise it records the move through
' mPonistiUpis.AddPotez2, resets throw and announcement state, clears the dice with OcistiSvaPolja
' and passes the turn by swapping pct1/pct2 visibility. On a runtime error, Err1 shows the
' message, repeats those finishing steps and writes "0" into the box.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lN6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN6.Click

        ' Any runtime error, such as CInt on non-numeric label text, jumps to Err1, which still
        ' uses up the move.
        On Error GoTo Err1

        ' Every guard branch exits before any score or state changes, except RightButton, which is
        ' reset.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton Then
            RightButton = False
            Exit Sub
        ElseIf SlNajava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf (Not Najava) And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava And lN6.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' pitanje keeps its default value of 0 unless the prompt is shown, so it equals No only
        ' when the player declined.
        Dim pitanje As MsgBoxResult

        ' An empty Tag on all five dice means none is selected.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            pitanje = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If pitanje = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim i As String

        i = "6"

        With lN6
            ' Only an empty box or the "N" announcement marker may be written.
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Adds 6 for each die whose Tag is "6". For example, tags 6, 6, 3, 6 and "" give 18,
            ' stored back as text.
            .Text = "0"
            .ForeColor = Color.Yellow
            If l1.Tag = i Then
                .Text = CInt(.Text) + CInt(i)
            End If
            If l2.Tag = i Then
                .Text = CInt(.Text) + CInt(i)
            End If
            If l3.Tag = i Then
                .Text = CInt(.Text) + CInt(i)
            End If
            If l4.Tag = i Then
                .Text = CInt(.Text) + CInt(i)
            End If
            If l5.Tag = i Then
                .Text = CInt(.Text) + CInt(i)
            End If
            SetColor(lN6, "6")
        End With

        ' lZN is rebuilt from every filled box rather than incremented, so the column total never
        ' counts a box twice.
        lZN.Text = "0"
        If lN1.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        End If
        If lN2.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        End If
        If lN3.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        End If
        If lN4.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        End If
        If lN5.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        End If
        If lN6.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        End If
        ' When all six boxes are filled and their sum is at least 60, 30 is added. For example, a
        ' sum of 62 becomes 92, while 59 stays 59.
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then
                lZN.Text = CInt(lZN.Text) + 30
            End If
        End If

        ' lZbir1 sums the eight total labels of its section, and lZBIR adds the three section
        ' sums. Every one of these labels must hold an integer.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the remaining moves. At zero, GameOver2 receives both players' totals,
        ' and the handler returns without recording the move or passing the turn.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The move is recorded with the clicked label and the total labels it changed.
        mPonistiUpis.AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counter and re-enables throwing. Upisano then makes the second guard
        ' refuse another write.
        lBacanje.Text = 0
        cBacaj.Enabled = True

        Najava = False
        Upisano = True

        Call OcistiSvaPolja()

        ' Hiding pct1 makes this player's further clicks fail the first guard.
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' The error path finishes the turn like the normal path, then forces the box to "0" in yellow,
' unless the game ended first.
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True

        Najava = False
        Upisano = True

        Call OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lN6.Text = "0"
        lN6.ForeColor = Color.Yellow

        Exit Sub

    End Sub

    Private Sub lSN2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSN2para.Click

        On Error GoTo Err1

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton Then
            RightButton = False
            Exit Sub
        ElseIf Najava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf (Not SlNajava) And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSN2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim pitanje As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            pitanje = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If pitanje = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreDvaPara receives the five die tags, and its result becomes the box text.
        lSN2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSN2para, "2para")

        ' lZ3SN is incremented rather than rebuilt, so it must already hold a number.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSN2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Hides SN and clears SlNajava, ending the column announcement.
        SN.Visible = False

        SlNajava = False
        Upisano = True

        Call OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False

        SlNajava = False
        Upisano = True

        Call OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' On the error path lZ3SN is not increased, so the "0" here matches what the totals
        ' contain.
        lSN2para.Text = "0"

        Exit Sub

    End Sub

    Private Sub lSNTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSNTriling.Click

        On Error GoTo Err1

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton Then
            RightButton = False
            Exit Sub
        ElseIf Najava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf (Not SlNajava) And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSNTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim pitanje As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            pitanje = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If pitanje = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreTriling receives the five die tags, and its result becomes the box text.
        lSNTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSNTriling, "Triling")

        ' The box value is added to the running column total, and the section sum is recomputed
        ' from all eight labels.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSNTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Like the other column handler, this closes the announcement before passing the turn.
        SN.Visible = False

        SlNajava = False
        Upisano = True

        Call OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False

        SlNajava = False
        Upisano = True

        Call OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' Forces "0" after an error, after OcistiSvaPolja and the turn swap have already run.
        lSNTriling.Text = "0"

        Exit Sub

    End Sub

End Class
