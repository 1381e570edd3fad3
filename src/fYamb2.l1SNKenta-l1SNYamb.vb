' Handles clicks on four scoring cells (l1SNKenta, l1SNFul, l1SNKare, l1SNYamb) that share one
' column subtotal, l1Z3SN. Each handler runs the same pipeline. It rejects the click if pct2 is
' hidden or if the shared flags Upisano, RightButton, Najava or SlNajava block it. It asks for
' confirmation based on the Tags of l1 to l5, scores the cell with its own Score function, then
' rebuilds l1Zbir3 and l1ZBIR from the subtotals. Finally it decrements BrPoteza and either ends
' the game through GameOver2 or records the move with AddPotez2 and passes the turn by swapping
' pct2 and pct1 visibility.
Partial Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ScoreKenta result into this cell. It is the only handler here whose score call
    ''' also receives lBacanje.Text.
    ''' </summary>
    Private Sub l1SNKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SNKenta.Click
        ' Any runtime error jumps to Greska, which still consumes the move instead of leaving the
        ' turn open.
        On Error GoTo Greska
        ' pct2 visibility acts as the turn marker for this sheet. While it is hidden, every cell
        ' handler in this form refuses the click.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Order matters here. A pending RightButton flag swallows exactly one click, clearing
        ' itself with no message, but only after the Upisano check has passed.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", vbInformation)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", vbInformation)
            Exit Sub
        ElseIf l1SNKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If

        ' Ret keeps its default value 0, which is not No. So when no prompt is shown, scoring
        ' simply continues.
        Dim Ret As MsgBoxResult
        ' With Or, one empty Tag is enough to prompt. For example, l3.Tag "" with the rest set
        ' still asks.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Ret = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If Ret = MsgBoxResult.No Then Exit Sub

        ' Text holds the numeric score, which the CInt additions below depend on.
        l1SNKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        'Selektovano polje 
        SetColor(l1SNKenta, "Kenta")

        'Potez
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1SNKenta.Text)

        ' l1Zbir3 is rebuilt from all eight subtotals rather than incremented. Every one of those
        ' labels must hold an integer, because CInt on empty text raises an error that lands in
        ' Greska.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        ' The grand total is the sum of the three section totals, so it reflects the subtotal just
        ' updated.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'Brojac poteza
        BrPoteza = BrPoteza - 1
        ' BrPoteza counts remaining writes. When it reaches 0, GameOver2 gets both totals and both
        ' names, and the turn handoff in the Else branch does not run.
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 receives the clicked cell plus the subtotal and total labels it changed.
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            ' Resetting lBacanje to 0 and enabling cBacaj prepares the next roll. Upisano then
            ' blocks a second write in this turn.
            lBacanje.Text = 0

            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            ' Hiding pct2 makes the first check reject further clicks here until pct2 is shown
            ' again.
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
' The error path repeats the normal ending, so a failed score still decrements BrPoteza and passes
' the turn.
Greska:
        MsgBox(Err.Description, vbCritical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        ' Reached only through the Else branch, because the game-over branch exits first. The 0
        ' makes the cell count as filled for the Text check.
        l1SNKenta.Text = 0
    End Sub

    ''' <summary>
    ''' Same flow as the Kenta handler, but ScoreFul is given only the five Tags.
    ''' </summary>
    Private Sub l1SNFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SNFul.Click
        On Error GoTo Greska
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", vbInformation)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", vbInformation)
            Exit Sub
        ElseIf l1SNFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If

        Dim Ret As MsgBoxResult
        ' Prompt condition is identical to Kenta's: any missing Tag triggers the Yes/No question.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Ret = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If Ret = MsgBoxResult.No Then Exit Sub

        ' ScoreFul's result must convert with CInt for the subtotal update that follows.
        l1SNFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        'Selektovano polje 
        SetColor(l1SNFul, "Ful")

        'Potez
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1SNFul.Text)

        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' The decrement happens after all totals are updated, so GameOver2 sees the final sums.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
' Mirrors the normal ending so the move is spent even when scoring fails.
Greska:
        MsgBox(Err.Description, vbCritical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        ' Leaves 0 in the cell after the handoff, so it cannot be clicked again.
        l1SNFul.Text = 0
    End Sub

    ''' <summary>
    ''' Same flow, except the confirmation uses a different Tag condition.
    ''' </summary>
    Private Sub l1SNKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SNKare.Click
        On Error GoTo Greska
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", vbInformation)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", vbInformation)
            Exit Sub
        ElseIf l1SNKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If

        Dim Ret As MsgBoxResult
        ' With And, the prompt appears only when all five Tags are empty. For example, l1.Tag set
        ' with the rest empty skips the question and scores directly.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Ret = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Ret = MsgBoxResult.No Then Exit Sub

        ' ScoreKare receives only the Tags, whichever ones are set.
        l1SNKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        'Selektovano polje 
        SetColor(l1SNKare, "Kare")

        'Potez
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1SNKare.Text)

        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'Brojac poteza
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' Same recording call as the other cells, since all four share l1Z3SN.
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
' Error handling matches the other three handlers.
Greska:
        MsgBox(Err.Description, vbCritical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        ' The 0 fills the cell after an error-path handoff.
        l1SNKare.Text = 0
    End Sub

    ''' <summary>
    ''' Same flow as Kenta: it prompts when any Tag is empty and scores with ScoreYamb.
    ''' </summary>
    Private Sub l1SNYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SNYamb.Click
        On Error GoTo Greska
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", vbInformation)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", vbInformation)
            Exit Sub
        ElseIf l1SNYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If

        Dim Ret As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Ret = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If Ret = MsgBoxResult.No Then Exit Sub

        ' ScoreYamb's value goes into the cell before being added to l1Z3SN.
        l1SNYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        'Selektovano polje 
        SetColor(l1SNYamb, "Yamb")

        'Potez
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1SNYamb.Text)

        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'Brojac poteza
        BrPoteza = BrPoteza - 1
        ' The last remaining write ends the game here, whichever cell it lands in.
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
' A failure still counts as a move, keeping BrPoteza in step with the turns taken.
Greska:
        MsgBox(Err.Description, vbCritical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN1.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        ' Marks the cell as used with 0 once the error path has passed the turn.
        l1SNYamb.Text = 0
    End Sub

End Class
