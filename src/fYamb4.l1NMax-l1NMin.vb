' Second player's Max and Min cells in a Yamb score sheet, on a form where pct2 being visible
' means it is that player's turn. Each click handler checks the turn, announcement and dice state,
' writes the sum of the five chosen dice into its cell, and recomputes the Max-Min row score and
' the sheet totals. It then marks the cell as dirigovano, counts the move down and records it for
' undo. Finally it clears the dice and hands the turn to the first player. The handlers share move
' flags and counters held in mMain.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1NMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1NMax.Click
        ' Any runtime error jumps to L0, which still finishes the move so the turn is not left
        ' half-done.
        On Error GoTo L0
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If mMain.Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A click that arrives while the right-button flag is set only clears the flag and does
        ' nothing else.
        If mMain.RightButton = True Then mMain.RightButton = False : Exit Sub
        ' Once a cell has been marked dirigovano, the flag set below blocks any further entry on
        ' this form until something else clears it.
        If mMain.Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement, an entry is accepted only right after the first roll, when
        ' lBacanje reads "1".
        If mMain.Najava = False And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If mMain.Najava = True And Not lNajava.Text = "Max" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Not l1NMax.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        ' Each die's Tag holds its face value, and an empty Tag means that die has no value yet.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        l1NMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(l1NMax, "Max")
        ' The row score is computed only when Max, Min and l1N1 are all filled; otherwise l1Z2N
        ' keeps its previous value.
        If Not l1NMax.Text = "" And Not l1NMin.Text = "" And Not l1N1.Text = "" Then
            ' A Min that is not lower than Max scores 0, so Max 20 with Min 22 gives 0.
            If CInt(l1NMin.Text) >= CInt(l1NMax.Text) Then
                l1Z2N.Text = "0"
            ElseIf l1N1.Text = "0" Then
                l1Z2N.Text = "0"
            Else
                ' For Max 28, Min 9 and l1N1 3, (28-9)*3 = 57, so no bonus; for Max 29, Min 7 and
                ' l1N1 3, 22*3 = 66, which reaches 60 and becomes 96.
                l1Z2N.Text = (CInt(l1NMax.Text) - CInt(l1NMin.Text)) * CInt(l1N1.Text)
                If CInt(l1Z2N.Text) >= 60 Then l1Z2N.Text = CInt(l1Z2N.Text) + 30
            End If
        End If
        ' The subtotal sums eight row-score cells. Any cell whose text CInt cannot convert raises
        ' an error and sends control to L0.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' The cell is marked "D" in red, and lDirigovana records which field was dirigovano.
        lDRMax.Text = "D"
        mMain.Dirigovano = True
        lDirigovana.Text = "Max"
        lDRMax.ForeColor = Color.Red
        FlashControl()
        mMain.sndPlay("dirig.wav")
        ' BrPoteza counts the remaining moves. At zero, the game ends with both players' totals
        ' and the handler returns before the undo record and turn reset.
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        End If
        ' The undo record gets this form, the clicked cell, the three recalculated cells and the
        ' new row score, so the move can be reversed later.
        mPonistiUpis.AddPotez4(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)
        ' Resets both roll counters and re-enables both roll buttons for the next player.
        lBacanje2.Text = 0  '|
        lBacanje1.Text = 0  '|
        cBacaj.Enabled = True  '|
        cBacaj1.Enabled = True  '|
        mMain.Najava = False
        lNajava.Text = "Nema"
        ' Upisano blocks a second entry in the same turn, as checked at the top of the handler.
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
        ' Swapping the pictures passes the turn to the first player.
        pct2.Visible = False
        pct1.Visible = True
        ' Clears the dice values and images so the next turn starts with no dice chosen, which the
        ' five-dice check depends on.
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
        ' With two moves left, if CheckDirigovana returns True the turn comes straight back to
        ' this player, as the message explains.
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        Exit Sub
' This error path repeats the end-of-move steps from above, so the move is still counted, recorded
' and handed over.
L0:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        lDRMax.Text = "D"
        mMain.Dirigovano = True
        lDirigovana.Text = "Max"
        lDRMax.ForeColor = Color.Red
        FlashControl()
        mMain.sndPlay("dirig.wav")
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        End If
        mPonistiUpis.AddPotez4(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)
        lBacanje2.Text = 0  '|
        lBacanje1.Text = 0  '|
        cBacaj.Enabled = True  '|
        cBacaj1.Enabled = True  '|
        mMain.Najava = False
        lNajava.Text = "Nema"
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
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
        ' After the reset, the cell is forced to "0", so a failed entry still leaves the field
        ' filled rather than empty.
        l1NMax.Text = "0"
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the Max handler, except that it requires a "Min" announcement and marks lDRMin;
    ''' either handler can be the one that completes the row score.
    ''' </summary>
    Private Sub l1NMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1NMin.Click
        On Error GoTo L0
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If mMain.Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If mMain.RightButton = True Then mMain.RightButton = False : Exit Sub
        If mMain.Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement, Min can only be written right after the first roll.
        If mMain.Najava = False And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If mMain.Najava = True And Not lNajava.Text = "Min" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Not l1NMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        l1NMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(l1NMin, "Min")
        ' The row score waits until Max, Min and l1N1 are all present, so entering Min before Max
        ' leaves l1Z2N unchanged.
        If Not l1NMax.Text = "" And Not l1NMin.Text = "" And Not l1N1.Text = "" Then
            If CInt(l1NMin.Text) >= CInt(l1NMax.Text) Then
                l1Z2N.Text = "0"
            ElseIf l1N1.Text = "0" Then
                l1Z2N.Text = "0"
            Else
                ' The bonus rule matches the Max handler: a product of 60 or more gets 30 added.
                l1Z2N.Text = (CInt(l1NMax.Text) - CInt(l1NMin.Text)) * CInt(l1N1.Text)
                If CInt(l1Z2N.Text) >= 60 Then l1Z2N.Text = CInt(l1Z2N.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        lDRMin.Text = "D"
        mMain.Dirigovano = True
        lDirigovana.Text = "Min"
        lDRMin.ForeColor = Color.Red
        FlashControl()
        mMain.sndPlay("dirig.wav")
        ' Reaching zero here ends the game, and the move is not added to the undo list.
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        End If
        mPonistiUpis.AddPotez4(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)
        lBacanje2.Text = 0  '|
        lBacanje1.Text = 0  '|
        cBacaj.Enabled = True  '|
        cBacaj1.Enabled = True  '|
        mMain.Najava = False
        lNajava.Text = "Nema"
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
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
        ' The turn returns to this player only when exactly two moves remain and CheckDirigovana
        ' returns True.
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        Exit Sub
' The error path mirrors the normal ending so a conversion failure does not stall the game.
L0:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        lDRMin.Text = "D"
        mMain.Dirigovano = True
        lDirigovana.Text = "Min"
        lDRMin.ForeColor = Color.Red
        FlashControl()
        mMain.sndPlay("dirig.wav")
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        End If
        mPonistiUpis.AddPotez4(Me, sender, l1Z2N, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2N.Text, False)
        lBacanje2.Text = 0  '|
        lBacanje1.Text = 0  '|
        cBacaj.Enabled = True  '|
        cBacaj1.Enabled = True  '|
        mMain.Najava = False
        lNajava.Text = "Nema"
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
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
        ' Set after the dice reset, so a failed Min entry is stored as "0".
        l1NMin.Text = "0"
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() = True Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
    End Sub

End Class
