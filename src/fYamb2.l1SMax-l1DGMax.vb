' Handles player two's clicks on the Max cells of three columns. Each click runs the same
' sequence: turn and entry guards, writing the sum of the five selected dice, recomputing that
' column's Max/Min difference score, refreshing the section and grand totals, then ending the
' turn. The handlers share form-level state (Upisano, Najava, SlNajava, BrPoteza) and read the
' dice values from the Tag of l1 to l5. Ending a turn decrements BrPoteza and calls GameOver2 when
' it hits zero; otherwise it records the move with AddPotez2, resets the throw counter and shows
' pct1 in place of pct2. Any runtime error jumps to Error_Handler, which still uses up the turn
' and leaves the clicked cell at "0".
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in order, and each one exits without changing any state. The click is refused
    ''' unless pct2 is visible, no entry was made yet this turn, the cell is empty, no announcement
    ''' (Najava or SlNajava) is pending, and all five dice tags hold a value.
    ''' </summary>
    Private Sub l1SMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SMax.Click
        On Error GoTo Error_Handler
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1SMax.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' The Max entry is the plain sum of the five dice, so 6, 6, 5, 5, 4 gives 26.
        l1SMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1SMax, "Max")
        ' Until Max, Min and the ones cell l1S1 are all filled, l1Z2S keeps whatever text it
        ' already had.
        If l1SMax.Text <> "" And l1SMin.Text <> "" And l1S1.Text <> "" Then
            ' A Min at or above Max, or zero ones, scores 0. Otherwise the difference is
            ' multiplied by the ones value and gains 30 once it reaches 60: Max 26, Min 8, ones 4
            ' gives 18 * 4 = 72, then 102, while Max 25, Min 10, ones 3 gives 45 with no bonus.
            If CInt(l1SMin.Text) >= CInt(l1SMax.Text) Then
                l1Z2S.Text = "0"
            ElseIf l1S1.Text = "0" Then
                l1Z2S.Text = "0"
            Else
                l1Z2S.Text = (CInt(l1SMax.Text) - CInt(l1SMin.Text)) * CInt(l1S1.Text)
                If CInt(l1Z2S.Text) >= 60 Then l1Z2S.Text = CInt(l1Z2S.Text) + 30
            End If
        End If
        ' The section total is rebuilt from all eight column results each time, so every one of
        ' those labels must hold a number. An empty one makes CInt raise, which sends control to
        ' Error_Handler.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' When BrPoteza reaches zero, GameOver2 receives both players' grand totals and names. The
        ' handler then exits before the sound, the move record and the turn handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez2 receives the clicked cell along with the column result, section total, grand
        ' total and result text, so it runs only after those totals are updated.
        AddPotez2(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False)
        ' Resetting the throw counter, re-enabling cBacaj, setting Upisano and clearing the
        ' selection prepare the next turn; pct1 then replaces pct2.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Error_Handler:
        ' The handler repeats the normal end of turn, so a failed entry still uses up a move. The
        ' totals are not recomputed here, and the clicked cell becomes "0" only after AddPotez2
        ' has run.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1SMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1SMax_Click, but l1GDMin and l1GD1 feed l1Z2GD.
    ''' </summary>
    Private Sub l1GDMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GDMax.Click
        On Error GoTo Error_Handler
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDMax.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        End If
        l1GDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1GDMax, "Max")
        If l1GDMax.Text <> "" And l1GDMin.Text <> "" And l1GD1.Text <> "" Then
            If CInt(l1GDMin.Text) >= CInt(l1GDMax.Text) Then
                l1Z2GD.Text = "0"
            ElseIf l1GD1.Text = "0" Then
                l1Z2GD.Text = "0"
            Else
                ' Same rule as the S column: Max 28, Min 9, ones 2 gives 19 * 2 = 38, below 60, so
                ' no bonus.
                l1Z2GD.Text = (CInt(l1GDMax.Text) - CInt(l1GDMin.Text)) * CInt(l1GD1.Text)
                If CInt(l1Z2GD.Text) >= 60 Then l1Z2GD.Text = CInt(l1Z2GD.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' Zeroed after the move has already been recorded and handed over.
        l1GDMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow for l1DGMax, with one extra ordering guard.
    ''' </summary>
    Private Sub l1DGMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DGMax.Click
        On Error GoTo Error_Handler
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DGMax.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Max in this column is refused until l1DG6 holds a value, so the column must be filled in
        ' sequence.
        If l1DG6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        End If
        l1DGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DGMax, "Max")
        If l1DGMax.Text <> "" And l1DGMin.Text <> "" And l1DG1.Text <> "" Then
            If CInt(l1DGMin.Text) >= CInt(l1DGMax.Text) Then
                l1Z2DG.Text = "0"
            ElseIf l1DG1.Text = "0" Then
                l1Z2DG.Text = "0"
            Else
                ' Max 30, Min 5, ones 3 gives 25 * 3 = 75, which reaches 60 and becomes 105.
                l1Z2DG.Text = (CInt(l1DGMax.Text) - CInt(l1DGMin.Text)) * CInt(l1DG1.Text)
                If CInt(l1Z2DG.Text) >= 60 Then l1Z2DG.Text = CInt(l1Z2DG.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2DG, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2DG.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2DG, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2DG.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, the cell is zeroed after AddPotez2 and the turn handover.
        l1DGMax.Text = "0"
    End Sub

End Class
