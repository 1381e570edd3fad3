' Handles left clicks that write a score into three cells of a dice-game sheet, and right-clicks
' that toggle an announcement on three cells; the handlers share form-level flags. A left click
' runs its checks in order: no value written yet this turn, not the tail of a right-button press,
' the announcement state allows this cell, the cell is empty, and all five dice l1 to l5 carry a
' Tag. It then writes the dice sum, recomputes the column result and the totals, and counts
' BrPoteza down. Najava and SlNajava exclude each other: each handler refuses or clears one while
' the other is set.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lNMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNMax.Click
#If Not Debug Then
        ' In non-Debug builds any runtime error, such as CInt on non-numeric label text, jumps to
        ' greska, which still uses up the move; in Debug builds the exception propagates instead.
        On Error GoTo greska
#End If

        ' None of these handlers sets Upisano back to False, so only one cell can be written per
        ' turn here.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' RightButton is set by the right-button MouseDown handlers; the Click that follows such a
        ' press is swallowed here and the flag consumed, so announcing a cell does not also write
        ' into it.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without an announcement a write is allowed only while lBacanje shows "1"; with Najava
        ' set, the cell must be the one carrying the "N" marker.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNMax.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' "N" is the announcement marker, so it counts as empty here; any other text means the
        ' cell is already scored.
        If lNMax.Text <> "" And lNMax.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' All five dice must be chosen before their Tag values are summed, e.g. tags 6, 6, 5, 6, 5
        ' give 28.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        lNMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        ' Replaces any marker colour left from the announcement with lSample's colour before
        ' SetColor applies its "Max" styling.
        lNMax.ForeColor = lSample.ForeColor
        SetColor(lNMax, "Max")

        ' The column result is computed only once Max, Min and lN1 are all filled. Example: Max
        ' 28, Min 8, lN1 3 gives (28-8)*3 = 60, which reaches the threshold and becomes 90; Min 28
        ' with Max 25 gives 0.
        If lNMax.Text <> "" And lNMin.Text <> "" And lN1.Text <> "" Then
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            ElseIf lN1.Text = "0" Then
                lZ2N.Text = "0"
            Else
                ' A non-numeric lN1 such as "N" makes CInt throw here, which in non-Debug builds
                ' goes to greska.
                lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
            End If
        End If

        ' Each of the eight column-result labels and the three partial sums must already hold a
        ' number, since CInt of empty text throws.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the remaining writes; at zero GameOver gets the total and the player
        ' name, and the turn-reset steps below are skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)
            ' Resetting lBacanje to 0 and re-enabling cBacaj starts the next turn's throws; Najava
            ' is cleared because the announced cell has now been used.
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
        End If

        Exit Sub

' Error path: shows the error text, still consumes a move and ends the turn as on success, then
' writes "0" into the cell last, after OcistiSvaPolja, so it counts as filled.
greska:


        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            lNMax.Text = "0"
            lNMax.ForeColor = lSample.ForeColor
        End If

    End Sub

    ''' <summary>
    ''' Mirror rule of the N cells: a write needs the column announcement (SlNajava) or the first
    ''' throw, and is refused while a single cell is announced through Najava.
    ''' </summary>
    Private Sub lSNMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNMin.Click

#If Not Debug Then
        On Error GoTo greska
#End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without SlNajava a write into this column is allowed only while lBacanje shows "1".
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' A filled field is refused whether or not SlNajava is set.
        If lSNMin.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        lSNMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lSNMin, "Min")
        ' Same formula as the N column, using lSNMax, lSNMin and lSN1 into lZ2SN; e.g. Max 30, Min
        ' 10, lSN1 2 gives 40, below 60, so no 30 bonus.
        If lSNMax.Text <> "" And lSNMin.Text <> "" And lSN1.Text <> "" Then
            If CInt(lSNMin.Text) >= CInt(lSNMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lSN1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                lZ2SN.Text = (CInt(lSNMax.Text) - CInt(lSNMin.Text)) * CInt(lSN1.Text)
                If CInt(lZ2SN.Text) >= 60 Then lZ2SN.Text = CInt(lZ2SN.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            ' Success ends the column announcement: SlNajava is cleared and SN hidden, while
            ' Najava stays False as it had to be to get here.
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
        End If

        Exit Sub

' Unlike the other error paths this one shows no message; it ends the turn the same way and writes
' "0" into lSNMin.
greska:
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            lSNMin.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' Same checks and scoring as lNMax, applied to the Min cell; whichever of Max and Min is
    ''' filled second triggers the column result, provided lN1 is present.
    ''' </summary>
    Private Sub lNMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNMin.Click

#If Not Debug Then
        On Error GoTo greska
#End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNMin.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lNMin.Text <> "" And lNMin.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        lNMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        lNMin.ForeColor = lSample.ForeColor
        SetColor(lNMin, "Min")

        If lNMax.Text <> "" And lNMin.Text <> "" And lN1.Text <> "" Then
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            ElseIf lN1.Text = "0" Then
                lZ2N.Text = "0"
            Else
                lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez1 gets the same arguments as from lNMax, since both cells feed lZ2N.
            AddPotez1(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
        End If

        Exit Sub

greska:

        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            lNMin.Text = "0"
            lNMin.ForeColor = lSample.ForeColor
        End If

    End Sub

    ''' <summary>
    ''' A right-button press toggles the announcement on this cell; RightButton is set first so the
    ''' Click that follows is ignored even when a check below exits early.
    ''' </summary>
    Private Sub lN1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN1.MouseDown

        With lN1

            If e.Button = MouseButtons.Right Then
                RightButton = True

                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                ' Announcing is possible only while lBacanje shows "1"; otherwise only the message
                ' is shown and nothing changes.
                If lBacanje.Text = "1" Then

                    If .Text <> "" And .Text <> "N" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' A column announcement is cancelled before the Najava check, so it stays
                    ' cleared even if that check then refuses.
                    If SlNajava = True Then SlNajava = False : SN.Visible = False

                    If Najava = True And .Text <> "N" Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    ' Toggle: an existing "N" here is withdrawn (text cleared, yellow), otherwise
                    ' the cell gets "N" in red and Najava records that a cell is announced.
                    If .Text = "N" Then
                        .Text = ""
                        Najava = False
                        RightButton = True
                        .ForeColor = Color.Yellow
                    Else
                        .Text = "N"
                        Najava = True
                        .ForeColor = Color.Red
                    End If

                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same logic as lN1_MouseDown applied to lN2; a change to the announcement rules has to be
    ''' made in each copy.
    ''' </summary>
    Private Sub lN2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN2.MouseDown

        With lN2

            If e.Button = MouseButtons.Right Then
                RightButton = True

                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                If lBacanje.Text = "1" Then

                    If .Text <> "" And .Text <> "N" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    If SlNajava = True Then SlNajava = False : SN.Visible = False

                    If Najava = True And .Text <> "N" Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                        Exit Sub
                    End If
                    If .Text = "N" Then
                        .Text = ""
                        Najava = False
                        RightButton = True
                        .ForeColor = Color.Yellow
                    Else
                        .Text = "N"
                        Najava = True
                        .ForeColor = Color.Red
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If
            End If
        End With

    End Sub

    ''' <summary>
    ''' Same logic as lN1_MouseDown applied to lN3.
    ''' </summary>
    Private Sub lN3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN3.MouseDown

        With lN3

            If e.Button = MouseButtons.Right Then
                RightButton = True

                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                    Exit Sub
                End If

                If lBacanje.Text = "1" Then

                    If .Text <> "" And .Text <> "N" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    If SlNajava = True Then SlNajava = False : SN.Visible = False

                    If Najava = True And .Text <> "N" Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                    If .Text = "N" Then
                        .Text = ""
                        Najava = False
                        RightButton = True
                        .ForeColor = Color.Yellow
                    Else
                        .Text = "N"
                        Najava = True
                        .ForeColor = Color.Red
                    End If

                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If
            End If
        End With

    End Sub

End Class
