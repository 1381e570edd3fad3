' Handles clicks on two cells of the second player's column in a dice score sheet, scoring the
' threes and the twos from the dice whose Tag matches the face value. Each handler rejects the
' click unless it is that player's turn, nothing has been written this turn, no announced or
' directed play is pending and the cell below is already filled, so the column fills upward. After
' scoring, the handler recomputes the column, sheet and grand totals, counts down the moves left,
' records the move for undo and hands the turn to the other player. The error branch repeats these
' end-of-turn steps and then forces the cell to 0.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores l1G3 as three times the number of held dice showing 3, and only once l1G4 holds a
    ''' value.
    ''' </summary>
    Private Sub l1G3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G3.Click
        ' A runtime error, such as CInt on an empty or non-numeric total, jumps to ErrH, which
        ' still ends the turn.
        On Error GoTo ErrH

        ' A visible pct2 marks the second player's turn, so clicks made during the other player's
        ' turn are refused.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Keeps the upward order, because this cell opens only after l1G4 has been filled.
        If l1G4.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim ans As MsgBoxResult
        ' When at least one die is held, ans keeps its default, which is not No, so the check
        ' below stops only when the player declines the prompt. With no dice held, the cell scores
        ' 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then ans = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.No Then Exit Sub

        Dim vrednost As String = "3"
        With l1G3
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            ' Starting from 0 means dice that don't match still leave a valid zero score. For
            ' example, Tags 3, 5, 3, 3, 1 give 0+3+3+3 = 9.
            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(l1G3, "3")
        End With

        ' Rebuilds the column subtotal from scratch and skips empty cells, so it counts only the
        ' filled ones. With l1G3=9, l1G4=8, l1G5=10 and l1G6=12, it becomes 39.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        ' The sheet total adds the eight column subtotals. Each of them must already hold a
        ' number, or CInt raises and control goes to ErrH.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' The grand total adds the three sheet totals.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' The move countdown runs first. When it reaches 0, the game ends with both players'
        ' totals, and the sound, the undo record and the turn handover are skipped.
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Records this write so it can be undone, passing the column subtotal and the totals it
        ' changed.
        mPonistiUpis.AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True

        ' Upisano blocks a second write this turn, and swapping pct2 for pct1 hands over the turn.
        ' The dice, the roll counter and the announcement label are then reset.
        Upisano = True : Call OcistiSvaPolja() : bVecSeMenja = True : pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' With two moves left, CheckDirigovana can hand the turn straight back so the remaining
        ' announced cell can be played.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Exit Sub
' Reached on any runtime error. It shows the error and then finishes the turn the same way the
' normal path does.
ErrH:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True

        Upisano = True : Call OcistiSvaPolja() : bVecSeMenja = True : pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Control falls through to here even after the turn is handed back, and this line replaces
        ' whatever partial value the cell held with 0.
        l1G3.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same flow as l1G3_Click for the twos cell, which opens only after l1G3 is
    ''' filled.
    ''' </summary>
    Private Sub l1G2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G2.Click
        On Error GoTo ErrH

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If l1G3.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim ans As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then ans = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ans = MsgBoxResult.No Then Exit Sub

        ' Each held die showing 2 adds 2, so three held twos give 6.
        Dim vrednost As String = "2"
        With l1G2
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(l1G2, "2")
        End With

        ' Rebuilds the subtotal in the same way, and it includes the new l1G2 value because that
        ' value was written just above.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Uses the same move countdown, so the last move ends the game before any undo entry is
        ' made.
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True

        Upisano = True : Call OcistiSvaPolja() : bVecSeMenja = True : pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        Exit Sub
' Recovers the same way as l1G3_Click: it reports the error, finishes the turn and then writes 0
' into l1G2.
ErrH:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True

        Upisano = True : Call OcistiSvaPolja() : bVecSeMenja = True : pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Reached on every error path that doesn't end the game, including the one where
        ' CheckDirigovana gives the turn back.
        l1G2.Text = "0"
    End Sub

End Class
