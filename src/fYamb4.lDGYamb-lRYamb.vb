' Three click handlers write a score into a yamb cell, and all three follow the same pattern. A
' click first passes a chain of guards: pct1 must be visible, Upisano must be False, the cell must
' be empty, and Najava and Dirigovano must both be False. The score then comes from
' mDetermine1.ScoreYamb and is added to the cell's column total, after which the section total
' lZbir3 and the grand total lZBIR are recomputed. Each write decrements the shared counter
' BrPoteza. At zero, GameOver4 runs and the handler returns before any turn reset. Otherwise
' AddPotez4 records the move, the turn state is cleared, and pct1/pct2 are swapped so the first
' guard blocks further clicks. A runtime error jumps to lbErr1, which repeats the bookkeeping and
' finally forces the cell to "0".
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Every guard exits without changing state, so a rejected click can be retried once its
    ''' condition clears.
    ''' </summary>
    Private Sub lDGYamb_Click(ByVal sender As Object, _
              ByVal e As System.EventArgs) Handles lDGYamb.Click
        On Error GoTo lbErr1
        Dim resp As MsgBoxResult

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set True after a write and is never reset here, so a second write in the same
        ' turn is refused until code elsewhere clears it.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDGYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The Or operators are not short-circuit, so all five Tag values are read. If any Tag is
        ' empty, the player gets a Yes/No choice.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            resp = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        ' resp keeps its default value of 0 when every Tag is filled, and 0 never equals
        ' MsgBoxResult.No (7), so the write goes ahead without a prompt.
        If resp = MsgBoxResult.No Then Exit Sub

        ' ScoreYamb gets the five Tag values as they are, including empty ones when the player
        ' answered Yes.
        lDGYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGYamb, "Yamb")
        ' CInt is applied to label text. If the column total held "40" and the new cell held "50",
        ' the column total becomes "90". Text that CInt cannot convert raises an error and jumps
        ' to lbErr1.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGYamb.Text)
        ' The section total is rebuilt from all eight column totals rather than adjusted by the
        ' new score. That way it stays right whichever column changed.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + _
            CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the writes that remain, and it is decremented only after the totals are
        ' updated.
        BrPoteza = BrPoteza - 1

        ' On the last write the game ends here. The sound, the undo entry and the turn reset below
        ' are all skipped.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' The throw counters are cleared and both throw buttons are re-enabled for the next turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        ' pct1 is hidden and pct2 is shown, which makes the first guard reject clicks on this cell
        ' until pct1 becomes visible again.
        pct1.Visible = False
        pct2.Visible = True
        ' Clearing every Tag to "" means the next write attempt will prompt for confirmation until
        ' the Tags are set again.
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
' On an error the move still counts, the sound plays, an undo entry is recorded and the turn
' passes.
lbErr1:
        ' The totals are not recomputed on this path. Only the counter, the undo entry and the
        ' turn reset are repeated.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' The cell is set to "0" last, so it is filled even if the error occurred before the score
        ' was written.
        lDGYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' This handler matches lDGYamb_Click, but it writes to lGYamb and adds the score to the lZ3G
    ''' column total.
    ''' </summary>
    Private Sub lGYamb_Click(ByVal sender As Object, _
              ByVal e As System.EventArgs) Handles lGYamb.Click
        On Error GoTo lbErr1
        Dim resp As MsgBoxResult

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            resp = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If resp = MsgBoxResult.No Then Exit Sub

        lGYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGYamb, "Yamb")
        ' The same rebuild applies: the lZ3G column total grows by the cell score, and then lZbir3
        ' and lZBIR are recomputed from their parts.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + _
           CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        ' As in the other handlers, reaching zero here calls GameOver4 and returns without
        ' resetting the turn.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
' As in the error path above, this one plays the sound and records an undo entry before setting
' the cell to "0".
lbErr1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' The lZ3G label is passed to AddPotez4, the same label that was updated on the normal
        ' path.
        mPonistiUpis.AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' The cell is forced to "0" after the reset, whatever was written into it before the
        ' error.
        lGYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' This handler follows the same pattern, with one extra restriction tied to lBacanje.Text and
    ''' BrPoteza.
    ''' </summary>
    Private Sub lRYamb_Click(ByVal sender As Object, _
              ByVal e As System.EventArgs) Handles lRYamb.Click
        On Error GoTo lbErr1
        Dim resp As MsgBoxResult

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lRYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While more than two writes remain, the cell accepts a write only when lBacanje.Text is
        ' "1". For example, BrPoteza 3 with lBacanje "2" is rejected.
        If lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            resp = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If resp = MsgBoxResult.No Then Exit Sub

        lRYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' Once the restriction is lifted, a write with BrPoteza 2 and lBacanje not "1" is accepted
        ' but scores "0". With BrPoteza 1 the computed score is kept whatever lBacanje holds.
        If BrPoteza = 2 And lBacanje.Text <> "1" Then lRYamb.Text = "0"
        SetColor(lRYamb, "Yamb")
        ' The lZ3R column total takes the value actually written, so a forced "0" adds nothing.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + _
           CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        ' After the restricted write, the end of game check works as in the other handlers.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
lbErr1:
        ' This error path repeats the normal path's bookkeeping without recomputing any totals.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' Like the other two handlers, this error path leaves the cell filled with "0", so the
        ' guard against filled cells refuses it afterwards.
        lRYamb.Text = "0"
    End Sub

End Class
