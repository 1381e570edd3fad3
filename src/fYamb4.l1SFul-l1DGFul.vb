' Handles the second player's clicks on three full-house cells of the third scoring section, one
' cell per column, with every handler following the same sequence. A click passes a chain of
' guards: whose turn it is, whether this turn already wrote a score, whether the cell is filled,
' the announcement and dictated modes, and for two of the columns whether the cell above is
' filled. The handler then scores the five dice through ScoreFul and rolls the value up into the
' column subtotal, the section sum and the grand total. Each write spends one move from the shared
' BrPoteza counter. Reaching zero ends the game through GameOver4; otherwise AddPotez4 records the
' move, dice and throw state are cleared, and the turn passes to the first player.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the full-house cell of the S column, which has no cell-above check, so it can be
    ''' filled at any point in the game.
    ''' </summary>
    Private Sub l1SFul_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1SFul.Click
        Dim vUpis1 As MsgBoxResult
        ' Any run-time error after this point, such as CInt on a non-numeric label text, jumps to
        ' Xxx instead of surfacing to the form.
        On Error GoTo Xxx
        ' A visible pct2 marks the second player's turn; the l1-prefixed cells belong to that
        ' player, as GameOver4 pairs l1ZBIR with lPlayer2.
        If pct2.Visible = False Then Call MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano limits each turn to a single write; it is set True further down once a score is
        ' written.
        If Upisano = True Then Call MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Non-empty Text is what marks a cell as used, so the "0" written by the error path also
        ' blocks it here.
        If l1SFul.Text <> "" Then Call MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then Call MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then Call MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Dice with an empty Tag were not chosen, and the player must confirm writing anyway; when
        ' all five are chosen vUpis1 keeps its default value, which differs from No, so the write
        ' proceeds without a prompt.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            vUpis1 = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If vUpis1 = MsgBoxResult.No Then Exit Sub
        ' The five Tag values, not the displayed Text, are what ScoreFul receives, and its result
        ' becomes the cell text.
        l1SFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1SFul, "Ful")
        ' Adds the new score to this column's running subtotal: a subtotal of 40 and a score of 38
        ' gives 78, converted back to text on assignment.
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1SFul.Text)
        ' The section sum is rebuilt from all eight column subtotals rather than incremented, so
        ' each of those labels must hold numeric text or CInt raises and control goes to Xxx.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' This player's grand total is the sum of the three section sums.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza is the moves-remaining counter shared by both players; each write spends one.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            ' With no moves left the game ends here and the turn hand-off below is skipped; the
            ' first player's total and name are passed first, then this player's.
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez4 gets the form, the clicked cell and the labels this write changed: column
            ' subtotal, section sum and grand total.
            AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            ' Both throw counters are zeroed and both throw buttons re-enabled for the next turn.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' Marks the write as done, so any further cell click this turn is rejected by the
            ' Upisano guard.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' Swaps the turn indicators that the guard at the top checks, handing the turn to the
            ' first player.
            pct2.Visible = False
            pct1.Visible = True

            lBacanje.Tag = ""
            ' Each die has its Text, Tag and Image emptied, so the next turn starts with no dice
            ' chosen.
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            ' The announcement label shows "Nema" again, and both choose buttons are disabled.
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            ' With exactly two moves left, a True from CheckDirigovana gives the turn back to this
            ' player: the indicators just swapped are swapped back and the player is told a field
            ' in the announcement remains.
            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    Call MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

        End If
        Exit Sub
' Error path: shows the error text, then repeats the normal bookkeeping, so a failed write still
' uses a move and passes the turn.
Xxx:
        Call MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    Call MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

        End If
        ' Reached only through the error path, after GameOver4 or the hand-off; it writes "0" so
        ' the cell reads as filled, and the totals are not recomputed from it.
        l1SFul.Text = "0"

    End Sub

    ''' <summary>
    ''' Scores the full-house cell of the GD column, which is refused until l1GDKenta holds text.
    ''' </summary>
    Private Sub l1GDFul_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1GDFul.Click
        Dim vUpis1 As MsgBoxResult
        On Error GoTo Xxx
        If pct2.Visible = False Then Call MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then Call MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDFul.Text <> "" Then Call MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then Call MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then Call MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Any non-empty text in l1GDKenta counts as filled, including a "0".
        If l1GDKenta.Text = "" Then Call MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            vUpis1 = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If vUpis1 = MsgBoxResult.No Then Exit Sub
        l1GDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GDFul, "Ful")
        ' Same roll-up as the S column but into l1Z3GD; the other seven subtotals are only read.
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GDFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' The changed subtotal passed here is l1Z3GD, so the recorded move refers to this
            ' column.
            AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            ' If BrPoteza was 3 before this write it is now 2, and CheckDirigovana decides whether
            ' the same player moves again.
            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    Call MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        Exit Sub
Xxx:
        ' Same error handling as the S column: the move is consumed and the turn passed even
        ' though the score was not written normally.
        Call MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    Call MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

        End If
        ' Error path only: marks the GD full-house cell as used with "0".
        l1GDFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores the full-house cell of the DG column, which is refused until l1DGKare holds text.
    ''' </summary>
    Private Sub l1DGFul_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1DGFul.Click
        Dim vUpis1 As MsgBoxResult
        On Error GoTo Xxx
        If pct2.Visible = False Then Call MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then Call MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DGFul.Text <> "" Then Call MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then Call MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then Call MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Any non-empty text in l1DGKare counts as filled, including a "0".
        If l1DGKare.Text = "" Then Call MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            vUpis1 = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If vUpis1 = MsgBoxResult.No Then Exit Sub
        l1DGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DGFul, "Ful")
        ' The new score is added only to l1Z3DG before the section and grand totals are rebuilt.
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' The changed subtotal passed here is l1Z3DG.
            AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    Call MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

        End If
        Exit Sub
Xxx:
        Call MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        ' Even on the error path, a counter that reaches zero ends the game, and execution still
        ' falls through to write "0" below.
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    Call MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If

        End If
        ' Error path only: marks the DG full-house cell as used with "0".
        l1DGFul.Text = "0"
    End Sub

End Class
