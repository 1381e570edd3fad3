' Handles clicks on four cells of a two-player scoring form: lR2para, lDTriling, lSTriling and
' lGDTriling. Each handler follows the same chain. First come guard checks on turn, prior write,
' occupancy, the two announcement flags and any per-cell precondition. Then it scores the five
' dice tags, colours the cell, adds the score to the cell's subtotal and rebuilds lZbir3 and
' lZBIR. BrPoteza is a remaining-move counter shared by all four handlers; when it reaches zero,
' GameOver2 ends the game, and otherwise the move is recorded with mPonistiUpis.AddPotez2 and the
' turn passes from pct1 to pct2.
Imports IxriDor.mMain
Imports IxriDor.mDetermine1

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    'Slučaj radjen i ispravljen
    Private Sub lR2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR2para.Click

        ' Any runtime error below, such as CInt failing on a non-numeric label text, jumps to the
        ' None label instead of propagating.
        On Error GoTo None
        ' rsp keeps its default value unless the no-dice prompt is shown, so when at least one die
        ' is tagged the No check below never fires.
        Dim rsp As MsgBoxResult

        ' A visible pct1 marks this player's turn; each handler ends by hiding pct1 and showing
        ' pct2.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano blocks a second write in the same turn; every successful or failed write sets it
        ' True.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lR2para.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Unlike the other three cells, this one accepts a write only when lBacanje shows exactly
        ' "1", that is, straight after the first throw.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' The tags are only tested for being empty. If all five are empty the player is asked to
        ' confirm, and Yes lets scoring run on five empty tags.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rsp = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rsp = MsgBoxResult.No Then Exit Sub

        ' The returned text must convert with CInt, because the subtotal and totals below are
        ' summed from label texts.
        lR2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(lR2para, "2para")

        ' Example: lZ3R "12" plus a score of "8" gives lZ3R "20". lZbir3 is then rebuilt from all
        ' eight subtotals, and lZBIR from the three section totals.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lR2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' When the last move is used, both players' totals and names go to GameOver2, and the
        ' handler exits before the sound, the record and the turn handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' Passes the clicked cell together with the three labels this write changed: the subtotal
        ' lZ3R, lZbir3 and lZBIR.
        mPonistiUpis.AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' Resets the throw counter and re-enables throwing for the next player, and clears the
        ' dice state through OcistiSvaPolja before the turn images swap.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True : Exit Sub

' After showing the error text, this path repeats the bookkeeping of a normal write, so the move
' is still counted and the turn still passes.
None:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        ' Reached only when the game did not end, so the cell gets "0" after the turn has already
        ' passed.
        lR2para.Text = "0"

    End Sub


    'Slučaj uredjen i ispravljen
    Private Sub lDTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDTriling.Click

        On Error GoTo None
        Dim rsp As MsgBoxResult

        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lDTriling.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Order rule: this cell can be filled only after lD2para already holds a value.
        If lD2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rsp = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rsp = MsgBoxResult.No Then Exit Sub

        ' Same flow as lR2para, but scored by ScoreTriling and added to lZ3D.
        lDTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(lDTriling, "Triling")

        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True : Exit Sub

' On error the move still counts. If it was the last move, GameOver2 runs and the jump to Exit1
' skips writing "0" into the cell.
None:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo Exit1
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        lDTriling.Text = "0"
Exit1:
    End Sub

    'Slučaj uredjen i ispravljen
    Private Sub lSTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSTriling.Click

        On Error GoTo None
        Dim rsp As MsgBoxResult

        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Apart from the checks it shares with the other cells, this cell has no throw-number
        ' check and no neighbour-cell check, so it can be filled after any throw.
        If lSTriling.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rsp = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rsp = MsgBoxResult.No Then Exit Sub

        lSTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(lSTriling, "Triling")

        ' Only lZ3S changes here, but lZbir3 is recomputed from all eight subtotals.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True : Exit Sub

' This error path matches lR2para's: the move is consumed and, unless the game ends, the cell
' becomes "0".
None:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        lSTriling.Text = "0"

    End Sub

    'Slučaj uredjen i ispravljen
    Private Sub lGDTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDTriling.Click
        On Error GoTo None
        Dim rsp As MsgBoxResult

        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lGDTriling.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Order rule: lGDTriling waits until lGD2para is filled.
        If lGD2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rsp = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rsp = MsgBoxResult.No Then Exit Sub

        lGDTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(lGDTriling, "Triling")

        ' The score goes into lZ3GD, which is one of the eight subtotals summed into lZbir3 on the
        ' next line.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        ' Records lZ3GD as the changed subtotal, alongside the clicked cell and both totals.
        mPonistiUpis.AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True : Exit Sub
' As in the other handlers, an error still uses up the move and passes the turn.
None:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If

        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        ' Written only when the game continues, after the turn images have already swapped.
        lGDTriling.Text = "0"

    End Sub


End Class
