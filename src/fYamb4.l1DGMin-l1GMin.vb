' Two click handlers let the side whose turn is shown by pct2 being visible write the sum of the
' five chosen dice into a Min cell of one of two columns. Each handler runs a chain of guards,
' writes the cell and recomputes that column's bonus label from its Max, Min and ones cells. It
' then refreshes the section and grand totals and decrements the shared move counter BrPoteza.
' After that it either ends the game through GameOver4, or records the move with AddPotez4, clears
' the dice state and passes the turn to the pct1 side.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1DGMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DGMin.Click
        ' Any runtime error, such as CInt on non-numeric text in a dice tag or a sum label, jumps
        ' to greska, which still consumes the move.
        On Error GoTo greska
        ' Each guard shows a message and exits before any state is touched, so a rejected click
        ' leaves the counters and the turn unchanged.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DGMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The cell can only be written once l1DG2para holds text, which fixes the fill order
        ' within this column.
        If l1DG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        ' The Integer sum is stored into Text by implicit conversion; for example, tags 1,2,3,4,5
        ' give "15".
        l1DGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DGMin, "Min")
        ' The bonus is recomputed only when Max, Min and the ones cell are all filled; otherwise
        ' l1Z2DG keeps its previous value.
        If l1DGMax.Text <> "" And l1DGMin.Text <> "" And l1DG1.Text <> "" Then
            ' A Min that is not below Max, or a ones cell of "0", scores zero.
            If CInt(l1DGMin.Text) >= CInt(l1DGMax.Text) Then
                l1Z2DG.Text = "0"
            ElseIf l1DG1.Text = "0" Then
                l1Z2DG.Text = "0"
            Else
                ' With Max 28, Min 15 and ones 3: (28-15)*3 = 39, which stays below 60, so no
                ' extra points are added.
                l1Z2DG.Text = CStr((CInt(l1DGMax.Text) - CInt(l1DGMin.Text)) * CInt(l1DG1.Text))
                ' With Max 28, Min 15 and ones 5: (28-15)*5 = 65, and 65 + 30 = 95.
                If CInt(l1Z2DG.Text) >= 60 Then l1Z2DG.Text = CStr(CInt(l1Z2DG.Text) + 30)
            End If
        End If
        ' The section sum is rebuilt from all eight bonus labels, so each of them must already
        ' hold numeric text.
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' BrPoteza counts the moves left; at zero, both totals and player names go to GameOver4
        ' and the reset below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2DG, l1Zbir2, l1ZBIR, True, True, , , l1Z2DG.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        ' Upisano marks that this turn has written a cell, so further clicks are refused by the
        ' second guard.
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        ' Hiding pct2 hands the turn over and makes the first guard reject clicks on this side.
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' When exactly two moves remain and CheckDirigovana returns True, the turn is handed
        ' straight back to this side.
        If BrPoteza = 2 Then If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information) : Exit Sub
        Exit Sub

' The error path repeats the post-write sequence, so the counter is decremented and the turn
' passed even when the write did not complete.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical) : BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2DG, l1Zbir2, l1ZBIR, True, True, , , l1Z2DG.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' Here there is no Exit Sub after the message, so the next line runs in both cases.
        If BrPoteza = 2 Then If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        ' Setting "0" makes the cell count as filled, so the filled-cell guard refuses later
        ' clicks on it.
        l1DGMin.Text = "0"
    End Sub

    ''' <summary>
    ''' This handler follows the same flow as the one above, but for l1GMin: it uses l1GMax, l1G1
    ''' and l1G2para and writes its bonus into l1Z2g.
    ''' </summary>
    Private Sub l1GMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GMin.Click
        On Error GoTo greska
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If l1G2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        l1GMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1GMin, "Min")
        ' Because VB And does not short-circuit, every operand is evaluated, but these comparisons
        ' cannot throw.
        If l1GMax.Text <> "" And l1GMin.Text <> "" And l1G1.Text <> "" Then
            If CInt(l1GMin.Text) >= CInt(l1GMax.Text) Then
                l1Z2g.Text = "0"
            ElseIf l1G1.Text = "0" Then
                l1Z2g.Text = "0"
            Else
                ' With Max 30, Min 8 and ones 4: (30-8)*4 = 88.
                l1Z2g.Text = CStr((CInt(l1GMax.Text) - CInt(l1GMin.Text)) * CInt(l1G1.Text))
                ' 88 reaches 60, so l1Z2g becomes 118.
                If CInt(l1Z2g.Text) >= 60 Then l1Z2g.Text = CStr(CInt(l1Z2g.Text) + 30)
            End If
        End If
        ' l1Z2g is one of the eight terms, so the new bonus shows up in l1Zbir2 and then in
        ' l1ZBIR.
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        ' The move record receives the clicked cell, the bonus label, both sum labels and the
        ' bonus text.
        AddPotez4(Me, sender, l1Z2g, l1Zbir2, l1ZBIR, True, True, , , l1Z2g.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information) : Exit Sub
        Exit Sub

' This error path mirrors the one in the first handler: the move is consumed, the turn passes and
' the cell is then forced to "0".
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical) : BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2g, l1Zbir2, l1ZBIR, True, True, , , l1Z2g.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then If CheckDirigovana() = True Then pct1.Visible = False : pct2.Visible = True : MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        ' The cell is left holding "0", so it cannot be chosen again.
        l1GMin.Text = "0"
    End Sub

End Class
