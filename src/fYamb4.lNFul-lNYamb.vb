' Handles clicks on the Ful, Kare and Yamb cells of one score column, and all three follow the
' same path. First, a chain of guards checks the turn (pct1 visible), Upisano, the right-button
' flag, Dirigovano and the announcement rules. The cell is then scored from the Tags of l1 through
' l5, the column, section and grand totals are rebuilt, and the cell is marked dirigovano.
' BrPoteza is counted down, and GameOver4 ends the game at zero; otherwise AddPotez4 records the
' move and the turn passes to the other player with the throw state cleared. Any runtime error
' jumps to gr, which reports it, runs the same hand-over steps and then writes 0 into the cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lNFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNFul.Click
        ' Stays at its default unless the selection prompt below runs, so only an explicit No
        ' cancels the entry.
        Dim res As MsgBoxResult
        ' Any error from here on, such as CInt failing on a blank total label, lands at gr, which
        ' still completes the turn.
        On Error GoTo gr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set once an entry is made and blocks a second entry in the same turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A pending right-button flag consumes this one click and is cleared, so the next click is
        ' processed normally.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        ' Each handler here sets Dirigovano after an entry and none clears it, so while it stays
        ' True these cells refuse clicks.
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Without an announcement a cell can be filled only while lBacanje reads "1"; for example,
        ' at "2" the click is refused.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' With an announcement active, lNajava must name this exact cell, so an announced Kare
        ' blocks a click on Ful.
        If Najava = True And Not lNajava.Text = "Ful" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Any existing text, including the "0" written by the error path, counts as filled.
        If Not lNFul.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' If any of the five Tags is empty, the player must confirm, and Yes scores the partial
        ' selection.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then res = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.No Then Exit Sub

        ' ScoreFul gets the five Tags as strings, possibly empty, and its result becomes the text
        ' that the totals below parse with CInt.
        lNFul.Text = ScoreFul(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lNFul, "Ful")

        ' Adds the new score to the running column total; for example, lZ3N at 40 plus a score of
        ' 30 gives 70.
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNFul.Text)
        ' The section total is rebuilt from all eight column labels instead of being incremented,
        ' and the grand total then sums the three section labels, so both reflect the new lZ3N.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        l1DRFul.Text = "D"
        Dirigovano = True
        ' lDirigovana records which cell was taken, using the same name that lNajava uses for
        ' announcements.
        lDirigovana.Text = "Ful"
        l1DRFul.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        ' BrPoteza counts the remaining moves; at zero, both totals and both player names go to
        ' GameOver4, and the hand-over below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        ' AddPotez4 receives the clicked sender together with the updated column, section and
        ' grand total labels.
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' The integer 0 is converted to the text "0" on assignment.
        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Clearing the announcement, setting Upisano and swapping pct1 with pct2 together pass the
        ' turn; with pct1 hidden, the first guard rejects further clicks.
        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        ' Resets the throw counter to "0", empties the Text, Tag and Image of l1 through l5, and
        ' disables both select buttons, so the next player starts unthrown.
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
gr:
        ' The steps below repeat the success path whether or not the score was written, so an
        ' error never leaves the turn stuck with this player.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        l1DRFul.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Ful"
        l1DRFul.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' Runs last; if the game ended above, Exit Sub skips it, and the cell keeps whatever text
        ' it had.
        lNFul.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as the Ful handler; it differs in the cell, the announcement name Kare, the scorer
    ''' and the selection prompt.
    ''' </summary>
    Private Sub lNKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNKare.Click
        Dim res As MsgBoxResult
        On Error GoTo gr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True And Not lNajava.Text = "Kare" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not lNKare.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Unlike Ful and Yamb, this prompts only when all five Tags are empty, so a partial
        ' selection is scored without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then res = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.No Then Exit Sub

        lNKare.Text = ScoreKare(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lNKare, "Kare")

        ' The totals move by the Kare score exactly as they do for Ful, with lZbir3 and lZBIR
        ' rebuilt from their parts.
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        l1DRKare.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Kare"
        l1DRKare.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)


        l1DRKare.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Kare"
        l1DRKare.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza -= 1
        ' As in the success path, the last move exits here before the cell is zeroed.
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' Leaves "0" in the Kare cell, so the filled-cell guard rejects later clicks on it.
        lNKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Yamb entry, with the same guards and the same all-five confirmation as Ful.
    ''' </summary>
    Private Sub lNYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNYamb.Click
        Dim res As MsgBoxResult
        On Error GoTo gr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The announcement must read Yamb for this cell to accept an announced entry.
        If Najava = True And Not lNajava.Text = "Yamb" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not lNYamb.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then res = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If res = MsgBoxResult.No Then Exit Sub

        ' ScoreYamb receives the Tags in the same order, l1 through l5, as the other scorers.
        lNYamb.Text = ScoreYamb(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lNYamb, "Yamb")

        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        l1DRYamb.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Yamb"
        l1DRYamb.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        ' The move count drops only after the cell, the totals and the dirigovano mark are all in
        ' place.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        Exit Sub
gr:
        ' The error path marks Yamb as dirigovano too, so the cell is taken even when scoring
        ' failed.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        l1DRYamb.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Yamb"
        l1DRYamb.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False : lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False : l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' Forces the Yamb cell to "0", so a failed entry still counts as filled.
        lNYamb.Text = "0"
    End Sub
End Class
