' Three click handlers let the current player write a score into the "2 para", "Triling" or
' "Kenta" cell of one column, which totals into lZ3N. All three follow the same path: a chain of
' guard checks, an optional confirmation about the dice selection, scoring from the dice Tags, and
' a rebuild of the column, section and grand totals. The written cell is then marked "D" and
' Dirigovano is set, which blocks every later write through these handlers. Finally BrPoteza is
' decremented, and the handler either ends the game or records the move, clears the dice and
' passes the turn by swapping pct1 and pct2. Runtime errors jump to Greska, which runs the same
' finishing steps and leaves 0 in the cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the two-pairs score for the selected dice. The guards run in a fixed order, so the
    ''' first failing condition decides which message the player sees.
    ''' </summary>
    Private Sub lN2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN2para.Click
        ' Any runtime error from here on, including CInt on a non-numeric total, transfers to
        ' Greska instead of leaving the turn half finished.
        On Error GoTo Greska
        ' pct1 is hidden and pct2 shown when a handler passes the turn, so a hidden pct1 means
        ' this player may not act.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True And lNajava.Text <> "2 para" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lN2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim i As MsgBoxResult

        ' i keeps its default 0 when any die has a Tag. Since 0 is not MsgBoxResult.No, the write
        ' proceeds, and only an explicit No aborts.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then i = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        If i = MsgBoxResult.No Then Exit Sub

        ' The score comes from the five dice Tags. SetColor receives the cell and a key naming its
        ' category.
        lN2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lN2para, "2para")
        ' The new value is added onto the running column total. For example, lZ3N 12 plus a score
        ' of 20 gives 32, and then the eight column totals and the three section totals are
        ' re-summed.
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lN2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Marking "D" and setting Dirigovano makes the Dirigovano guard reject every later click
        ' on these cells.
        l1DR2para.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "2 para"
        l1DR2para.ForeColor = Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")
        ' BrPoteza counts the remaining writes. When it reaches 0, GameOver4 gets both players'
        ' totals and names, and the handler returns before the move is recorded or the turn is
        ' passed.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resets the throw counters, re-enables both throw buttons and clears the announcement.
        ' Upisano then blocks a second write in this turn through these handlers.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Swapping pct1 and pct2 passes the turn, which is what the first guard tests.
        pct1.Visible = False
        pct2.Visible = True
        ' Clears Text, Tag and Image of all five dice. The empty Tags are what the selection check
        ' tests on the next write.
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub

' The error path repeats the whole finishing sequence, so the cell still counts as used, BrPoteza
' still drops and the turn still passes even when scoring failed.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        l1DR2para.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "2 para"
        l1DR2para.ForeColor = Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Shows 0 in the cell after a failure. This line is reached only when the game did not end
        ' above.
        lN2para.Text = 0
    End Sub

    ''' <summary>
    ''' Same flow as the two-pairs handler, but for the three-of-a-kind cell, keyed "Triling".
    ''' </summary>
    Private Sub lNTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNTriling.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True And lNajava.Text <> "Triling" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lNTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim i As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then i = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        If i = MsgBoxResult.No Then Exit Sub

        ' The three-of-a-kind score is built from the dice Tags and added to lZ3N exactly like the
        ' other cells of this column.
        lNTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lNTriling, "Triling")
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        l1DRTriling.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Triling"
        l1DRTriling.ForeColor = Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' The game ends here with the totals as just recomputed, including this cell's score.
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub

' The error path mirrors the success tail, then leaves 0 in the three-of-a-kind cell.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        l1DRTriling.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Triling"
        l1DRTriling.ForeColor = Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Overwrites any partial value with 0, unless the game ended just above.
        lNTriling.Text = 0
    End Sub

    ''' <summary>
    ''' Writes the straight score. Unlike the other two handlers, it checks that every die is
    ''' selected and passes the throw number to the scoring call.
    ''' </summary>
    Private Sub lNKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNKenta.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True And lNajava.Text <> "Kenta" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lNKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim i As MsgBoxResult

        ' Here a single unselected die triggers the question, whereas the other handlers ask only
        ' when no die at all is selected. An unanswered i stays 0 and lets the write go ahead.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then i = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If i = MsgBoxResult.No Then Exit Sub

        ' ScoreKenta receives lBacanje.Text before the five Tags, so the throw count shown at that
        ' moment takes part in the score.
        lNKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lNKenta, "Kenta")
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        l1DRKenta.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Kenta"
        l1DRKenta.ForeColor = Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")
        ' The same countdown as the other handlers: the last remaining write ends the game before
        ' AddPotez4 is called.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub

' The error path repeats the finishing steps so the turn still passes, then leaves 0 in the
' straight cell.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        l1DRKenta.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Kenta"
        l1DRKenta.ForeColor = Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' The straight cell shows 0 after a failed write, unless the game already ended above.
        lNKenta.Text = 0
    End Sub
End Class
