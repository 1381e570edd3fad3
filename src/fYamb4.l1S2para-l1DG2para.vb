' Three click handlers record a "2para" score for the player whose turn pct2 marks, into three
' cells of that player's grid (the l1 columns whose totals feed l1ZBIR). Each handler runs the
' same chain of guards and then takes the score from mDetermine1.ScoreDvaPara using the Tags of
' the five dice labels l1–l5. It adds the score to the column subtotal and recomputes the section
' sum l1Zbir3 and the grand total l1ZBIR. It then either ends the game through GameOver4 or resets
' the dice and hands the turn over by swapping pct2 and pct1. The BrPoteza counter, the Upisano
' flag and the dice labels are form state shared by all three handlers.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Score 2para"

    ''' <summary>
    ''' Handles the cell in the l1Z3S column. The turn belongs to this player only while pct2 is
    ''' visible, and lPlayer2 and l1ZBIR are passed to GameOver4 as this player's name and total.
    ''' </summary>
    Private Sub l1S2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S2para.Click

        ' Any runtime error after this point, such as CInt failing on a non-numeric label, jumps
        ' to Err1, which still ends the turn.
        On Error GoTo Err1

        ' The checks run in this order, and the first one that matches shows its message and
        ' leaves the form unchanged. A cell counts as filled as soon as its Text is not empty.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1S2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
        Else

            ' k keeps its default zero value when at least one die is selected, and zero is not
            ' MsgBoxResult.No, so the handler stops here only when the prompt was shown and
            ' declined.
            Dim k As MsgBoxResult
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                k = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If k = MsgBoxResult.No Then
                Exit Sub
            End If

            ' The score comes back from ScoreDvaPara and is stored as label text, then read back
            ' through CInt in the sums below.
            l1S2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

            SetColor(l1S2para, "2para")

            ' Totals are rebuilt from label text rather than kept in variables. For example, a
            ' score of 17 with l1Z3S at 30 gives 47. l1Zbir3 then adds the eight column subtotals,
            ' and l1ZBIR adds the three section sums.
            l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1S2para.Text)
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

            ' BrPoteza counts the writes left in the game. At 1 it drops to 0 and GameOver4
            ' receives both players' totals, and the dice and turn are not reset on that path.
            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                ' AddPotez4 receives the clicked cell as sender, together with the column
                ' subtotal, section and grand-total labels this handler changed; the remaining
                ' arguments are fixed values.
                Call AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

                ' Resets the roll counters and re-enables both roll buttons for the next turn.
                ' Upisano becomes True, so a second write this turn is refused by the guard above,
                ' and none of these handlers clear it.
                lBacanje2.Text = 0
                lBacanje1.Text = 0
                cBacaj.Enabled = True
                cBacaj1.Enabled = True
                Upisano = True
                OcistiSvaPolja()
                bVecSeMenja = True
                ' Swapping the indicators passes the turn, so the first guard now rejects further
                ' clicks on these cells.
                pct2.Visible = False
                pct1.Visible = True

                lBacanje.Tag = ""

                ' Clearing Text, Tag and Image leaves no dice selected, so the next "no dice
                ' selected" check starts from empty Tags.
                l1.Text = "" : l1.Tag = ""
                l2.Text = "" : l2.Tag = ""
                l3.Text = "" : l3.Tag = ""
                l4.Text = "" : l4.Tag = ""
                l5.Text = "" : l5.Tag = ""

                lBacanje.Text = "0"
                lNajava.Text = "Nema"
                cIzaberi.Enabled = False
                cIzaberi2.Enabled = False

                l1.Image = Nothing
                l2.Image = Nothing
                l3.Image = Nothing
                l4.Image = Nothing
                l5.Image = Nothing

                ' Example: if BrPoteza was 3, it is now 2, and if CheckDirigovana() returns True
                ' the indicators swap back. This player then moves again, with the dice already
                ' cleared.
                If BrPoteza = 2 AndAlso CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            Exit Sub

' The error path repeats the turn-end steps exactly and also consumes a move. Subtotals are not
' recomputed here, so they hold whatever additions finished before the error.
Err1:
            MsgBox(Err.Description, MsgBoxStyle.Critical)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                Call AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

                lBacanje2.Text = 0
                lBacanje1.Text = 0
                cBacaj.Enabled = True
                cBacaj1.Enabled = True
                Upisano = True
                OcistiSvaPolja()
                bVecSeMenja = True
                pct2.Visible = False
                pct1.Visible = True

                lBacanje.Tag = ""

                l1.Text = "" : l1.Tag = ""
                l2.Text = "" : l2.Tag = ""
                l3.Text = "" : l3.Tag = ""
                l4.Text = "" : l4.Tag = ""
                l5.Text = "" : l5.Tag = ""

                lBacanje.Text = "0"
                lNajava.Text = "Nema"
                cIzaberi.Enabled = False
                cIzaberi2.Enabled = False

                l1.Image = Nothing
                l2.Image = Nothing
                l3.Image = Nothing
                l4.Image = Nothing
                l5.Image = Nothing

                If BrPoteza = 2 AndAlso CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

            ' The cell is set after the reset, even when the game ended. Because its Text is then
            ' "0" rather than empty, it counts as filled and cannot be written again.
            l1S2para.Text = "0"
        End If
    End Sub

#End Region

#Region "2 para GRADJA Dirigovana"
    ''' <summary>
    ''' Handles the cell in the l1Z3GD column with the same flow as the handler above, plus one
    ''' ordering check before the cell can be written.
    ''' </summary>
    Private Sub l1GD2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD2para.Click

        On Error GoTo Err1

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1GD2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
        ElseIf l1GDMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        Else

            Dim k As MsgBoxResult
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                k = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If k = MsgBoxResult.No Then
                Exit Sub
            End If

            l1GD2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

            SetColor(l1GD2para, "2para")

            ' The score goes into l1Z3GD, and the same label is the one passed to AddPotez4 below.
            l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GD2para.Text)
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                Call AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

                lBacanje2.Text = 0
                lBacanje1.Text = 0
                cBacaj.Enabled = True
                cBacaj1.Enabled = True
                Upisano = True
                OcistiSvaPolja()
                bVecSeMenja = True
                pct2.Visible = False
                pct1.Visible = True

                lBacanje.Tag = ""

                l1.Text = "" : l1.Tag = ""
                l2.Text = "" : l2.Tag = ""
                l3.Text = "" : l3.Tag = ""
                l4.Text = "" : l4.Tag = ""
                l5.Text = "" : l5.Tag = ""

                lBacanje.Text = "0"
                lNajava.Text = "Nema"
                cIzaberi.Enabled = False
                cIzaberi2.Enabled = False

                l1.Image = Nothing
                l2.Image = Nothing
                l3.Image = Nothing
                l4.Image = Nothing
                l5.Image = Nothing

                If BrPoteza = 2 AndAlso CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            Exit Sub
' Same error path as the first handler: the move is consumed, the turn passes, and the cell
' becomes "0" without any total being recomputed.
Err1:
            MsgBox(Err.Description, MsgBoxStyle.Critical)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                Call AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

                lBacanje2.Text = 0
                lBacanje1.Text = 0
                cBacaj.Enabled = True
                cBacaj1.Enabled = True
                Upisano = True
                OcistiSvaPolja()
                bVecSeMenja = True
                pct2.Visible = False
                pct1.Visible = True

                lBacanje.Tag = ""

                l1.Text = "" : l1.Tag = ""
                l2.Text = "" : l2.Tag = ""
                l3.Text = "" : l3.Tag = ""
                l4.Text = "" : l4.Tag = ""
                l5.Text = "" : l5.Tag = ""

                lBacanje.Text = "0"
                lNajava.Text = "Nema"
                cIzaberi.Enabled = False
                cIzaberi2.Enabled = False

                l1.Image = Nothing
                l2.Image = Nothing
                l3.Image = Nothing
                l4.Image = Nothing
                l5.Image = Nothing

                If BrPoteza = 2 AndAlso CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

            ' Marks the cell "0" after an error so the emptiness check treats it as filled from
            ' now on.
            l1GD2para.Text = "0"
        End If
    End Sub
#End Region

#Region "2 para DRUGE GRUPE Dirigovana"

    ''' <summary>
    ''' Handles the cell in the l1Z3DG column, sharing the guards, dice prompt, scoring and turn
    ''' hand-over of the two handlers above.
    ''' </summary>
    Private Sub l1DG2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG2para.Click

        On Error GoTo Err1

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1DG2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
        ElseIf l1DGTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        Else

            Dim k As MsgBoxResult
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                k = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If k = MsgBoxResult.No Then
                Exit Sub
            End If

            l1DG2para.Text = mDetermine1.ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

            SetColor(l1DG2para, "2para")

            ' Only l1Z3DG changes among the column subtotals, but l1Zbir3 still re-reads all
            ' eight, so each of them must hold numeric text or CInt raises an error and control
            ' goes to Err1.
            l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DG2para.Text)
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                Call AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

                lBacanje2.Text = 0
                lBacanje1.Text = 0
                cBacaj.Enabled = True
                cBacaj1.Enabled = True
                Upisano = True
                OcistiSvaPolja()
                bVecSeMenja = True
                pct2.Visible = False
                pct1.Visible = True

                lBacanje.Tag = ""

                l1.Text = "" : l1.Tag = ""
                l2.Text = "" : l2.Tag = ""
                l3.Text = "" : l3.Tag = ""
                l4.Text = "" : l4.Tag = ""
                l5.Text = "" : l5.Tag = ""

                lBacanje.Text = "0"
                lNajava.Text = "Nema"
                cIzaberi.Enabled = False
                cIzaberi2.Enabled = False

                l1.Image = Nothing
                l2.Image = Nothing
                l3.Image = Nothing
                l4.Image = Nothing
                l5.Image = Nothing

                If BrPoteza = 2 AndAlso CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            Exit Sub
' Same turn-ending steps as the normal path, reached on any runtime error.
Err1:
            MsgBox(Err.Description, MsgBoxStyle.Critical)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                Call AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

                lBacanje2.Text = 0
                lBacanje1.Text = 0
                cBacaj.Enabled = True
                cBacaj1.Enabled = True
                Upisano = True
                OcistiSvaPolja()
                bVecSeMenja = True
                pct2.Visible = False
                pct1.Visible = True

                lBacanje.Tag = ""

                l1.Text = "" : l1.Tag = ""
                l2.Text = "" : l2.Tag = ""
                l3.Text = "" : l3.Tag = ""
                l4.Text = "" : l4.Tag = ""
                l5.Text = "" : l5.Tag = ""

                lBacanje.Text = "0"
                lNajava.Text = "Nema"
                cIzaberi.Enabled = False
                cIzaberi2.Enabled = False

                l1.Image = Nothing
                l2.Image = Nothing
                l3.Image = Nothing
                l4.Image = Nothing
                l5.Image = Nothing

                If BrPoteza = 2 AndAlso CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

            ' Marks the cell "0" after an error so it counts as filled, as in the other two
            ' handlers.
            l1DG2para.Text = "0"
        End If
    End Sub

#End Region

End Class
