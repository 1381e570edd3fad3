' Handles clicks on three score cells of the l1-prefixed sheet (l1GTriling, l1RTriling and
' l1DKenta), and all three follow one sequence. A chain of guards rejects the click with a
' message; otherwise the held dice are scored through ScoreTriling or ScoreKenta, the result is
' added to a column subtotal, and the section sum l1Zbir3 and the grand total l1ZBIR are rebuilt.
' Every accepted entry, and every entry that raises a runtime error, uses up one move from the
' shared BrPoteza counter. At zero, GameOver4 receives both totals and both player names;
' otherwise the move is logged with AddPotez4 and the board is cleared and handed over. pct1 and
' pct2 act as the turn indicator, and Upisano, Najava and Dirigovano are form state shared with
' other handlers.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1GTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GTriling.Click
        ' Any runtime failure, such as CInt on a label that does not hold a number, jumps to err1,
        ' which still ends the turn instead of leaving it half done.
        On Error GoTo err1
        ' msg1 keeps its default unless the no-dice prompt runs, and that default is not
        ' MsgBoxResult.No, so every path that skips the prompt goes on to scoring.
        Dim msg1 As MsgBoxResult

        ' Guards are tested in order and the first match shows its message and exits; a filled
        ' cell clicked during the other player's turn therefore reports the turn, not the filled
        ' cell.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf l1GTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf l1GKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg1 = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If msg1 = MsgBoxResult.No Then Exit Sub

        ' ScoreTriling reads the five Tags that hold the chosen dice, and SetColor styles the cell
        ' by the category name.
        l1GTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GTriling, "Triling")

        ' The column subtotal is increased, not recomputed, and then the two totals are rebuilt
        ' from it, so this order matters; for example, l1Z3G at 40 plus a triling of 12 becomes 52
        ' before l1Zbir3 sums the eight column subtotals.
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1GTriling.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the moves left in the game; when it reaches 0 the game ends before any
        ' reset, so the board keeps its final state.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' AddPotez4 receives the form, the clicked cell, and the subtotal, section sum and
            ' grand total that this entry changed.
            AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

            ' Throw counters are cleared and both throw buttons are re-enabled for the next turn.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            ' Upisano makes the guard at the top refuse a second write in the same turn.
            Upisano = True

            OcistiSvaPolja()

            bVecSeMenja = True

            ' Hiding pct2 and showing pct1 passes the turn, and from then on the first guard
            ' rejects clicks on these cells.
            pct2.Visible = False
            pct1.Visible = True

            ' Dice text, tags and images are wiped so that the next scoring call does not see this
            ' turn's held dice.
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

            ' When exactly two moves remain and CheckDirigovana returns True, the swap just made
            ' is undone, so the same player moves again and is told why.
            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If


        Exit Sub


' The error path repeats the turn end, so a failing entry still costs a move and passes the turn;
' any subtotal updated before the failure keeps its new value.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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

            If BrPoteza = 2 AndAlso CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' The cell shows 0 only after the handover; when BrPoteza reaches 0 the method has already
        ' exited and this line is not reached.
        l1GTriling.Text = "0"


    End Sub
    ''' <summary>
    ''' Follows the same steps for l1RTriling and its subtotal l1Z3R, but instead of an order rule
    ''' between cells it limits which throw the cell may be written after.
    ''' </summary>
    Private Sub l1RTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RTriling.Click
        On Error GoTo err1
        Dim msg1 As MsgBoxResult

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf l1RTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf lBacanje.Text <> "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg1 = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If msg1 = MsgBoxResult.No Then Exit Sub

        l1RTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' On that last move a write after any later throw is accepted but scores nothing: with
        ' BrPoteza 1 and lBacanje "3", the computed value is replaced by "0" before it is added to
        ' l1Z3R.
        If BrPoteza = 1 And lBacanje.Text <> "1" Then l1RTriling.Text = "0"
        SetColor(l1RTriling, "Triling")

        ' As in the other handlers, the subtotal is increased first so the two rebuilt totals
        ' include this entry.
        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RTriling.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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

            ' The extra-turn check runs after the reset, so the same player starts again from a
            ' cleared board.
            If BrPoteza = 2 AndAlso CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub


' As above, a runtime error still consumes the move and hands over the turn.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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

            If BrPoteza = 2 AndAlso CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Set only when the game is not over, because GameOver4 is followed by Exit Sub.
        l1RTriling.Text = "0"
    End Sub
    ''' <summary>
    ''' Writes l1DKenta and adds it to l1Z3D; here the order rule needs l1DTriling to be filled
    ''' first.
    ''' </summary>
    Private Sub l1DKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DKenta.Click
        On Error GoTo err1
        Dim msg1 As MsgBoxResult

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub

        ElseIf l1DKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf l1DTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub

        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            msg1 = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If msg1 = MsgBoxResult.No Then Exit Sub

        ' ScoreKenta also receives lBacanje.Text, the current throw count, so the value can depend
        ' on the throw that produced the dice as well as on their faces.
        l1DKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DKenta, "Kenta")

        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1DKenta.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' After this decrement, 0 ends the game, and 2 combined with CheckDirigovana gives the
        ' player another turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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

            If BrPoteza = 2 AndAlso CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub

' The failure path still charges the move and passes the turn, matching the success branch step
' for step.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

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

            If BrPoteza = 2 AndAlso CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Like the other handlers, the failed cell shows 0 only when the game continues.
        l1DKenta.Text = "0"
    End Sub
End Class
