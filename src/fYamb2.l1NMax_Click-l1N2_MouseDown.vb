' Handles score entries for the player whose turn pct2 marks, in the "N" and "SN" cells of one
' column block of a two-player Yamb form, plus right-click announcements on l1N1 and l1N2. Each
' Click handler checks the turn and the shared flags Upisano, Najava, SlNajava and RightButton. It
' then writes the sum of the five dice tags into the cell, recomputes the section bonus and the
' running totals, and either ends the game or passes the turn by swapping pct2 for pct1. The
' MouseDown handlers set or clear the "N" marker and the Najava flag that the Click handlers later
' require. RightButton links the two: a right press sets it, and the next Click clears it and does
' nothing else.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form
#Region " 1.Norrmal "

    Private Sub l1NMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1NMax.Click

        ' Any runtime error, such as CInt on a non-numeric label or tag, jumps to L0, which still
        ' spends the move.
        On Error GoTo L0

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        ' A right press on a cell sets RightButton in its MouseDown handler. The Click that
        ' follows is swallowed here and the flag is reset, so a right click never writes a score.
        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without an announcement, a write is allowed only right after the first throw, when
        ' lBacanje shows "1".
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While an announcement is pending, only the cell carrying the "N" marker may be written.
        If Najava = True And l1NMax.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' "N" counts as empty here, because it is the announcement marker and not a score.
        If l1NMax.Text <> "" And l1NMax.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Each die label's Tag holds its value, so any empty Tag means fewer than five dice are
        ' chosen.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The cell score is the plain sum of the five dice, e.g. 6+6+5+5+4 = 26.
        l1NMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        l1NMax.ForeColor = lSample.ForeColor

        mMain.SetColor(l1NMax, "Max")
        ' The bonus is computed only once Max, Min and the l1N1 count are all filled. A Min not
        ' below Max, or a zero count, gives 0. Otherwise, e.g., Max 28, Min 8 and count 3 give
        ' (28-8)*3 = 60, which reaches the 60 threshold and becomes 90.
        If l1NMax.Text <> "" And l1NMin.Text <> "" And l1N1.Text <> "" Then
            If CInt(l1NMin.Text) >= CInt(l1NMax.Text) Then
                l1Z2N.Text = "0"
            ElseIf l1N1.Text = "0" Then
                l1Z2N.Text = "0"
            Else
                l1Z2N.Text = (CInt(l1NMax.Text) - CInt(l1NMin.Text)) * CInt(l1N1.Text)
                If CInt(l1Z2N.Text) >= 60 Then l1Z2N.Text = CInt(l1Z2N.Text) + 30
            End If
        End If
        ' l1Zbir2 sums the eight bonus labels of this section, and l1ZBIR adds the three section
        ' subtotals. CInt throws if any of them is empty, which sends control to L0.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + _
        CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        ' BrPoteza counts the moves left. When it reaches 0, the game ends with both players'
        ' totals and names instead of passing the turn.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

        Else
            sndPlay("upis.wav")

            ' AddPotez2 receives the form, the clicked cell, the bonus and total labels, and the
            ' bonus text, all after they were updated above.
            AddPotez2(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)

            ' Resets the throw counter, re-enables the throw button, clears the announcement,
            ' marks the move as written and hands the turn over by hiding pct2 and showing pct1.
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True

        End If
        Exit Sub
L0:
        ' The failed move still counts. The same bookkeeping runs without recomputing any totals,
        ' and the cell is forced to "0" only when the game goes on.
        MsgBox(Err.Description, MsgBoxStyle.Critical)


        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

        Else

            sndPlay("upis.wav")

            AddPotez2(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)

            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True

            l1NMax.Text = "0"
            l1NMax.ForeColor = lSample.ForeColor
        End If

    End Sub
    Private Sub l1SNMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SNMin.Click

        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        ' This cell belongs to the part that is announced as a whole column, so a pending
        ' single-cell announcement blocks it.
        If Najava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Entry needs either a column announcement (SlNajava) or the first throw.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This column does not use the "N" marker. With or without SlNajava, the cell must still
        ' be empty.
        If l1SNMin.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        l1SNMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(l1SNMin, "Min")


        ' Uses the same bonus rule as the N cells, applied to l1SNmax, l1SNMin and the l1SN1
        ' count, with the result going into l1Z2SN.
        If l1SNmax.Text <> "" And l1SNMin.Text <> "" And l1SN1.Text <> "" Then
            If CInt(l1SNMin.Text) >= CInt(l1SNmax.Text) Then
                l1Z2SN.Text = "0"
            ElseIf l1SN1.Text = "0" Then
                l1Z2SN.Text = "0"
            Else
                l1Z2SN.Text = (CInt(l1SNmax.Text) - CInt(l1SNMin.Text)) * CInt(l1SN1.Text)
                If CInt(l1Z2SN.Text) >= 60 Then l1Z2SN.Text = CInt(l1Z2SN.Text) + 30
            End If
        End If

        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + _
        CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

        Else
            sndPlay("upis.wav")

            AddPotez2(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)

            lBacanje.Text = 0
            cBacaj.Enabled = True
            ' Unlike the N cells, this write clears the column announcement and hides its SN1
            ' indicator; Najava is left untouched.
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True

        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)


        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

        Else
            sndPlay("upis.wav")

            AddPotez2(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)

            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True

            ' In the error path only the text is set to "0", and its colour is left as it was.
            l1SNMin.Text = "0"
        End If

    End Sub
    ''' <summary>
    ''' Mirrors l1NMax_Click for the minimum cell. Both handlers write the same l1Z2N bonus, so
    ''' whichever of Max and Min is filled last completes it.
    ''' </summary>
    Private Sub l1NMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1NMin.Click

        On Error GoTo L0

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And l1NMin.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1NMin.Text <> "" And l1NMin.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        l1NMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        l1NMin.ForeColor = lSample.ForeColor

        mMain.SetColor(l1NMin, "Min")
        If l1NMax.Text <> "" And l1NMin.Text <> "" And l1N1.Text <> "" Then
            If CInt(l1NMin.Text) >= CInt(l1NMax.Text) Then
                l1Z2N.Text = "0"
            ElseIf l1N1.Text = "0" Then
                l1Z2N.Text = "0"
            Else
                l1Z2N.Text = (CInt(l1NMax.Text) - CInt(l1NMin.Text)) * CInt(l1N1.Text)
                If CInt(l1Z2N.Text) >= 60 Then l1Z2N.Text = CInt(l1Z2N.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + _
        CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

        Else

            sndPlay("upis.wav")

            AddPotez2(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)

            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

        Else

            sndPlay("upis.wav")

            AddPotez2(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)

            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True

            l1NMin.Text = "0"
            l1NMin.ForeColor = lSample.ForeColor
        End If

    End Sub
    ''' <summary>
    ''' A right click on l1N1 toggles a single-cell announcement. While Najava is set, the Click
    ''' handlers above accept only the cell showing "N".
    ''' </summary>
    Private Sub l1N1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N1.MouseDown
        With l1N1
            If e.Button() = MouseButtons.Right Then
                ' The flag is set before any check, so the Click that follows this press is
                ' swallowed even when a message box stops this handler.
                RightButton = True
                If pct2.Visible = False Then
                    MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

                    Exit Sub
                End If

                If Upisano Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

                    Exit Sub
                End If

                ' Announcing is possible only right after the first throw.
                If lBacanje.Text = "1" Then

                    If .Text <> "" And .Text <> "N" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

                        Exit Sub
                    Else

                        ' A pending column announcement is cancelled by this right click instead,
                        ' and this cell is not announced.
                        If SlNajava Then
                            SlNajava = False
                            SN1.Visible = False

                            Exit Sub
                        ElseIf Najava = True And .Text <> "N" Then

                            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                            Exit Sub

                        ' Right-clicking the announced cell again withdraws the announcement and
                        ' restores an empty cell shown in yellow.
                        ElseIf .Text = "N" Then
                            .Text = ""
                            Najava = False
                            RightButton = True
                            .ForeColor = Color.Yellow
                        Else
                            ' Otherwise the cell gets the "N" marker in red and becomes the only
                            ' cell the Click handlers will accept.
                            .Text = "N"
                            Najava = True
                            .ForeColor = Color.Red
                        End If

                    End If

                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If

            End If

        End With

    End Sub
    ''' <summary>
    ''' Performs the same toggle as l1N1_MouseDown for l1N2. Both share the single Najava flag, so
    ''' only one of the two cells can be announced at a time.
    ''' </summary>
    Private Sub l1N2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N2.MouseDown
        With l1N2
            If e.Button() = MouseButtons.Right Then
                RightButton = True
                If pct2.Visible = False Then
                    MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

                    Exit Sub
                End If

                If Upisano Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

                    Exit Sub
                End If

                If lBacanje.Text = "1" Then

                    If .Text <> "" And .Text <> "N" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

                        Exit Sub
                    Else

                        If SlNajava Then
                            SlNajava = False
                            SN1.Visible = False

                            Exit Sub
                        ElseIf Najava = True And .Text <> "N" Then

                            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                            Exit Sub

                        ElseIf .Text = "N" Then
                            .Text = ""
                            Najava = False
                            RightButton = True
                            .ForeColor = Color.Yellow
                        Else
                            .Text = "N"
                            Najava = True
                            .ForeColor = Color.Red
                        End If

                    End If

                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If

            End If

        End With

    End Sub

#End Region

End Class
