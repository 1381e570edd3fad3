' Writes the second player's score into one of three cells (l1DRMin, l1DR2para, l1DRTriling), but
' only once that cell has been marked "D" by the shared Dirigovano state. Each handler runs the
' same gate checks, computes the cell from the five dice values held in the Tag of l1..l5, and
' rebuilds its subtotal and the grand total l1ZBIR. It then decrements the shared BrPoteza move
' counter and ends the game at zero. Otherwise it records an undo entry through
' mPonistiUpis.AddPotez4 and hands the turn to the first player by swapping pct2 and pct1
' visibility. Each error handler repeats the same turn-ending steps so a failed calculation still
' uses up the move, then writes "0" into the clicked cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1DRMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DRMin.Click
        ' Any runtime error below, such as CInt on a label holding non-numeric text, jumps to
        ' Err___Renamed, which still ends the turn.
        On Error GoTo Err___Renamed
        ' pct2 being visible marks the second player's turn; this form's l1 cells accept entries
        ' only then.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano stops a second entry in the same turn; it is set True after scoring and is not
        ' cleared in this handler.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' The gate has two parts: some cell must be marked for this move, and it must be this one.
        ' An unmarked cell whose text is already a score fails the second check.
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True And l1DRMin.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Min needs all five dice; with Or, one empty Tag is enough to refuse. 2para and Triling
        ' use And and only ask for confirmation when no dice are chosen at all.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The cell value is the plain sum of the five dice, for example 1+1+2+2+3 = 9.
        l1DRMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        ' The bonus cell l1Z2SN is computed only after Max, Min and the DR1 cell all hold values,
        ' so the entry order of those three does not matter.
        If l1DRMax.Text <> "" And l1DRMin.Text <> "" And l1DR1.Text <> "" Then
            ' A Min equal to or above Max gives no bonus, so the product below is never negative.
            If CInt(l1DRMin.Text) >= CInt(l1DRMax.Text) Then
                l1Z2SN.Text = "0"
            ElseIf l1DR1.Text = "0" Then
                l1Z2SN.Text = "0"
            Else
                ' The bonus is the Max–Min gap times the DR1 value. For example, Max 28, Min 8 and
                ' DR1 3 give 20×3 = 60, which reaches the 60 threshold and becomes 90 after the
                ' +30 below.
                l1Z2SN.Text = ((CInt(l1DRMax.Text) - CInt(l1DRMin.Text)) * CInt(l1DR1.Text))
                If CInt(l1Z2SN.Text) >= 60 Then
                    l1Z2SN.Text = CInt(l1Z2SN.Text) + 30
                End If
            End If
        End If

        ' The subtotal is rebuilt from all eight Z2 labels rather than adjusted by a delta. Each
        ' of them must already hold a number, or CInt raises and the error path runs.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        ' The grand total is the sum of the three subtotals l1Zbir1..l1Zbir3.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the remaining moves for both players. Reaching zero ends the game before
        ' any turn handoff or undo recording.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' GameOver4 receives the first player's total (lZBIR) and name followed by the second
            ' player's total and name.
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The undo record stores the changed bonus cell, subtotal and total with the new bonus
        ' text, so an undo can restore them.
        mPonistiUpis.AddPotez4(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)
        ' Resetting the throw counters and re-enabling both throw buttons prepares the board for
        ' the first player's turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Clearing Dirigovano and its label releases the "D" marking so the next move starts
        ' unmarked.
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DRMin.ForeColor = lSample.ForeColor
        SetColor(l1DRMin, "Min")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' The turn passes here by hiding pct2 and showing pct1.
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
        ' Emptying every Tag invalidates the old dice, so the next entry must follow a new
        ' selection.
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' With two moves left, if CheckDirigovana reports another marked cell still open, the turn
        ' is handed straight back to the second player.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The error path repeats the normal end of turn so the move is consumed and play continues. It
' skips SetColor and takes its color from l1NMin.
Err___Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DRMin.ForeColor = l1NMin.ForeColor
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' "0" is written only after the undo entry is recorded, so the entry carries the bonus
        ' text from before the failure.
        l1DRMin.Text = "0"
    End Sub

    Private Sub l1DR2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DR2para.Click
        On Error GoTo Err___Renamed
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True And l1DR2para.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim a As MsgBoxResult
        ' The confirmation only appears when all five Tags are empty. Otherwise `a` keeps its
        ' default value, which is not No, and scoring proceeds.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then Exit Sub
        ' ScoreDvaPara turns the five Tag values into this cell's score. Empty Tags are passed
        ' through as they are.
        l1DR2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' The new score is added to the running l1Z3SN value instead of replacing it, so every
        ' cell scored this way accumulates there.
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1DR2para.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Unlike Min, the undo entry passes False and "0" for its bonus arguments.
        mPonistiUpis.AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DR2para.ForeColor = Color.Yellow
        SetColor(l1DR2para, "2para")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The same turn-ending steps as the success path run here, ending with this cell set to "0".
Err___Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DR2para.ForeColor = Color.Yellow
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        l1DR2para.Text = "0"
    End Sub

    Private Sub l1DRTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DRTriling.Click
        On Error GoTo Err___Renamed
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True And l1DRTriling.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim a As MsgBoxResult
        ' The same empty-selection confirmation as the two-pair handler applies here.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then Exit Sub
        ' ScoreTriling computes the cell from the five Tag values. Its result must convert with
        ' CInt on the next line.
        l1DRTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' Like the two-pair handler, this adds to the shared accumulator l1Z3SN.
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1DRTriling.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The undo entry records the accumulator, subtotal and total, with the same flag arguments
        ' as the two-pair handler.
        mPonistiUpis.AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DRTriling.ForeColor = Color.Yellow
        SetColor(l1DRTriling, "Triling")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' A failure still consumes the move and passes the turn. The cell gets "0" only after the undo
' entry has been recorded.
Err___Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DRTriling.ForeColor = Color.Yellow
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' The clicked cell is left showing "0" after the failed calculation.
        l1DRTriling.Text = "0"
    End Sub
End Class
