' Handles clicks on four scoring cells of the game sheet (lRMax, lDMin, lSMin, lGDMin), each
' writing the sum of the five selected dice into the clicked cell. Every handler follows the same
' sequence. It checks the shared form state (Upisano, Najava, SlNajava and the dice Tags), writes
' the sum, recomputes the column result from that column's Max, Min and 1 cells, then refreshes
' lZbir2 and the grand total lZBIR. The shared move counter BrPoteza is then decremented. At zero
' the game ends through GameOver; otherwise AddPotez1 records the move and the form is reset for
' the next throw. Any runtime error jumps to Err_, which repeats the same end-of-move steps and
' then puts "0" in the clicked cell.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the dice sum into lRMax. Unlike the Min cells here, it is accepted only right after
    ''' the first throw.
    ''' </summary>
    Private Sub lRMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRMax.Click
        On Error GoTo Err_
        ' The guards run in this order, and each exits without changing anything: a move already
        ' written, the cell already filled, a pending announcement (Najava or SlNajava), then the
        ' per-cell rule and the dice selection.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lRMax.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Not lBacanje.Text = "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' Each of the five dice labels must carry a value in its Tag; an empty Tag on any of them
        ' rejects the click.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        ' Each Tag is converted with CInt, so tags 6, 6, 5, 5 and 4 give 26. A Tag that cannot be
        ' converted raises an error and jumps to Err_.
        lRMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lRMax, "Max")
        'z2
        If Not lRMax.Text = "" And Not lRMin.Text = "" And Not lR1.Text = "" Then
            ' The column result needs Max, Min and the 1 cell all filled; otherwise lZ2R keeps its
            ' previous text. A Min that is not below Max, or zero ones, scores 0.
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                lZ2R.Text = "0"
            ElseIf lR1.Text = "0" Then
                lZ2R.Text = "0"
            Else
                lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                ' With Max 28, Min 7 and 3 ones, the result is 21 * 3 = 63, which reaches 60 and
                ' gets the 30-point bonus for 93. With Max 27, Min 8 and 3 ones, the result is 57
                ' with no bonus.
                If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
            End If
        End If
        ' Rebuilds the subtotal from all eight column results, so every lZ2 label must hold a
        ' number; an empty one makes CInt fail and sends control to Err_.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        'zbir
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1 'brojac poteza
        ' At zero, GameOver receives the final total and the handler exits at once, skipping the
        ' sound, AddPotez1 and the reset below.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub 'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        ' Passes the clicked cell as sender, together with the column result label, the subtotal
        ' and total labels, and the new column value.
        AddPotez1(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
        ' Resets the throw counter to 0 and re-enables the throw button. Upisano = True makes the
        ' first guard of every handler reject further clicks while it stays set.
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        Exit Sub
' With On Error GoTo active, any failure above lands here after the message. The end-of-move steps
' are repeated, so a failed entry still uses up a move.
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1 'brojac poteza
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub  'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        ' Reached only when the counter did not hit zero. It runs after AddPotez1 and
        ' OcistiSvaPolja have already been called.
        lRMax.Text = "0" ' da ne memorise NUL vrednost u bazu
    End Sub
    ''' <summary>
    ''' Same flow as lRMax_Click for the Min cell of the lD column. There is no first-throw
    ''' restriction; instead lDMax must already be filled.
    ''' </summary>
    Private Sub lDMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDMin.Click
        On Error GoTo Err_
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lDMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Order rule for this column: Min can be written only after Max has a value.
        If lDMax.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        lDMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lDMin, "Min")
        'z2
        If Not lDMax.Text = "" And Not lDMin.Text = "" And Not lD1.Text = "" Then
            ' Since lDMax is known to be filled, the result is computed as soon as lD1 also has a
            ' value.
            If CInt(lDMin.Text) >= CInt(lDMax.Text) Then
                lZ2D.Text = "0"
            ElseIf lD1.Text = "0" Then
                lZ2D.Text = "0"
            Else
                lZ2D.Text = (CInt(lDMax.Text) - CInt(lDMin.Text)) * CInt(lD1.Text)
                ' Uses the same 60-point threshold and 30-point bonus as the other columns.
                If CInt(lZ2D.Text) >= 60 Then lZ2D.Text = CInt(lZ2D.Text) + 30
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        'zbir
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1 'brojac poteza
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub 'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        Exit Sub
' The error path mirrors the normal end of a move, then sets lDMin to "0".
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1 'brojac poteza
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub  'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        lDMin.Text = "0" ' da ne memorise NUL vrednost u bazu
    End Sub
    ''' <summary>
    ''' Same flow for the Min cell of the lS column. No order or throw-number check applies, so it
    ''' can be written before lSMax, in which case the block below leaves lZ2S unchanged.
    ''' </summary>
    Private Sub lSMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSMin.Click
        On Error GoTo Err_
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lSMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        lSMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lSMin, "Min")
        'z2
        If Not lSMax.Text = "" And Not lSMin.Text = "" And Not lS1.Text = "" Then
            ' With Max 25 and Min 25 this branch gives 0, because Min must be strictly below Max
            ' to score.
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
            ElseIf lS1.Text = "0" Then
                lZ2S.Text = "0"
            Else
                lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                If CInt(lZ2S.Text) >= 60 Then lZ2S.Text = CInt(lZ2S.Text) + 30
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        'zbir
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1 'brojac poteza
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub 'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        Exit Sub
' Same recovery sequence as the other handlers; the cell is forced to "0" only if the game did not
' end.
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1 'brojac poteza
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub  'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        lSMin.Text = "0" ' da ne memorise NUL vrednost u bazu
    End Sub
    ''' <summary>
    ''' Same flow for the Min cell of the lGD column, updating lZ2GD. Like lSMin, it has no order or
    ''' throw-number check.
    ''' </summary>
    Private Sub lGDMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDMin.Click
        On Error GoTo Err_
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lGDMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        lGDMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lGDMin, "Min")
        'z2
        If Not lGDMax.Text = "" And Not lGDMin.Text = "" And Not lGD1.Text = "" Then
            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                lZ2GD.Text = "0"
            ElseIf lGD1.Text = "0" Then
                lZ2GD.Text = "0"
            Else
                lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)
                ' With Max 30, Min 10 and 2 ones, the result is 40, which is below 60, so no bonus
                ' is added.
                If CInt(lZ2GD.Text) >= 60 Then lZ2GD.Text = CInt(lZ2GD.Text) + 30
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        'zbir
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1 'brojac poteza
        ' BrPoteza is shared by every cell handler, so whichever entry brings it to zero ends the
        ' game.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub 'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        Exit Sub
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1 'brojac poteza
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub  'samo je jos da se proveri i gameover :)
        Call sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True : OcistiSvaPolja()
        ' Written after AddPotez1 and OcistiSvaPolja, so those calls see the cell as the failed
        ' entry left it.
        lGDMin.Text = "0" ' da ne memorise NUL vrednost u bazu
    End Sub

End Class
