' Handles clicks on three Min cells of one score column, and acts only while pct2 is visible. Each
' handler checks its guards, writes the sum of the five dice Tags into the clicked cell and
' recomputes that row's result from its Max, Min and "1" cells. It then rebuilds the column
' subtotal l1Zbir2 and the total l1ZBIR and decrements BrPoteza. When BrPoteza reaches zero it
' calls GameOver2; otherwise it records the move with AddPotez2, sets Upisano, clears the fields
' and swaps pct2 for pct1. If a runtime error occurs, the gr label repeats the turn handoff and
' writes "0" into the cell.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1SMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SMin.Click
        ' Any runtime error after this point jumps to gr, which still uses up the move. An example
        ' is CInt on an empty label.
        On Error GoTo gr
        ' The guards run in this order: whose turn it is, Upisano, an already filled cell, either
        ' Najava flag, then five non-empty dice Tags. Each failure shows a message and changes no
        ' state.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1SMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If (Najava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub 'Ako je polje najavljeno
        If (SlNajava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub 'Ako je polje najavljeno
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        ' The cell gets the plain sum of the five Tags, for example 1+2+3+4+6 = 16.
        l1SMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1SMin, "Min") 'Bojenje polja
        ' The row result is computed only when Max, Min and l1S1 all hold values, so whichever of
        ' the three is filled last triggers it. Until then l1Z2S keeps its earlier text.
        If l1SMax.Text <> "" And l1SMin.Text <> "" And l1S1.Text <> "" Then
            ' A Min that is not below Max scores 0, for example Max 20 against Min 22.
            If CInt(l1SMin.Text) >= CInt(l1SMax.Text) Then
                l1Z2S.Text = "0"
            ElseIf l1S1.Text = "0" Then
                l1Z2S.Text = "0"
            Else
                ' The result is the gap times l1S1. Max 28, Min 9 and l1S1 3 give 19*3 = 57 with
                ' no bonus, while l1S1 4 gives 76, which reaches 60 and becomes 106.
                l1Z2S.Text = (CInt(l1SMax.Text) - CInt(l1SMin.Text)) * CInt(l1S1.Text)
                If CInt(l1Z2S.Text) >= 60 Then l1Z2S.Text = CInt(l1Z2S.Text) + 30
            End If
        End If
        ' An empty row-result label makes CInt fail here, so control reaches gr after the cell has
        ' already been written.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the moves left. At zero the game ends with both totals and both names
        ' instead of passing the turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 is called before the fields are cleared, so it receives the freshly
            ' computed l1Z2S value.
            AddPotez2(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            ' Setting Upisano, together with hiding pct2, makes the guards above reject further
            ' clicks in this turn.
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
gr:
        ' The error is reported, then the move is used up and the turn is handed over exactly as
        ' on the normal path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
            ' The cell is forced to "0" only when the game continues. On the GameOver2 branch it
            ' keeps whatever text it had.
            l1SMin.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as l1SMin_Click, but it fills l1GDMin and stores the row result in l1Z2GD.
    ''' </summary>
    Private Sub l1GDMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GDMin.Click
        On Error GoTo gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If (Najava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub 'Ako je polje najavljeno
        If (SlNajava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub 'Ako je polje najavljeno
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        l1GDMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1GDMin, "Min") 'Bojenje polja
        If l1GDMax.Text <> "" And l1GDMin.Text <> "" And l1GD1.Text <> "" Then
            ' Min at or above l1GDMax, or a "0" in l1GD1, scores 0. Otherwise the score is the gap
            ' times l1GD1, plus 30 when it reaches 60.
            If CInt(l1GDMin.Text) >= CInt(l1GDMax.Text) Then
                l1Z2GD.Text = "0"
            ElseIf l1GD1.Text = "0" Then
                l1Z2GD.Text = "0"
            Else
                l1Z2GD.Text = (CInt(l1GDMax.Text) - CInt(l1GDMin.Text)) * CInt(l1GD1.Text)
                If CInt(l1Z2GD.Text) >= 60 Then l1Z2GD.Text = CInt(l1Z2GD.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 gets l1Z2GD and its text, so it records this row's result rather than the
            ' Min sum.
            AddPotez2(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
            ' Writing "0" after an error keeps this cell from being picked again, because the
            ' filled-cell guard then rejects it.
            l1GDMin.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as l1SMin_Click with one extra guard, and the row result is stored in l1Z2DG.
    ''' </summary>
    Private Sub l1DGMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DGMin.Click
        On Error GoTo gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DGMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If (Najava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub 'Ako je polje najavljeno
        If (SlNajava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub 'Ako je polje najavljeno
        ' This cell accepts a write only after l1DG2para has text. The check runs before the dice
        ' check, so its message takes priority.
        If l1DG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        l1DGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DGMin, "Min") 'Bojenje polja
        If l1DGMax.Text <> "" And l1DGMin.Text <> "" And l1DG1.Text <> "" Then
            If CInt(l1DGMin.Text) >= CInt(l1DGMax.Text) Then
                l1Z2DG.Text = "0"
            ElseIf l1DG1.Text = "0" Then
                l1Z2DG.Text = "0"
            Else
                l1Z2DG.Text = (CInt(l1DGMax.Text) - CInt(l1DGMin.Text)) * CInt(l1DG1.Text)
                ' For example, Max 30, Min 8 and l1DG1 3 give 66, which reaches 60 and becomes 96.
                If CInt(l1Z2DG.Text) >= 60 Then l1Z2DG.Text = CInt(l1Z2DG.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z2DG, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2DG.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            ' Clearing happens after AddPotez2, so AddPotez2 has already received l1Z2DG's current
            ' text.
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z2DG, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2DG.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
            ' As with the other two cells, only the path where play continues forces the cell to
            ' "0".
            l1DGMin.Text = "0"
        End If
    End Sub

End Class
