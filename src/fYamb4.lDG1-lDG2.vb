' Handles clicks on the first two cells of one scoring column (lDG1 and lDG2). Each click scores
' the dice, recomputes the column and grand totals, then passes the turn from pct1 to pct2. A
' click is ignored unless pct1 is visible, nothing has been written this turn, and the Najava and
' Dirigovano flags are off. lDG2 is accepted only after lDG1 is filled, so the column fills from
' the top down. Both handlers update the shared form fields Upisano, BrPoteza and bVecSeMenja,
' clear the dice labels l1 to l5, and call OcistiSvaPolja.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG1.Click
        ' Any runtime error jumps to Err2, for example CInt on a label whose text is not a number,
        ' and the turn is still consumed there.
        On Error GoTo Err2
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Dice are marked as chosen by a non-empty Tag. With none chosen, answering Yes still
        ' scores the cell, normally as 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim DalNastvaiti As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
            If DalNastvaiti = MsgBoxResult.No Then Exit Sub
        End If

        ' The cell counts only dice whose Tag equals this face. For example, tags
        ' "1","3","1","5","1" give 1+1+1, so the cell shows 3.
        Dim Vrenost As String = "1"
        With lDG1
            ' An empty Text means the cell is still open. Any other text, including "0", counts as
            ' already written.
            If .Text = "" Then
                .Text = "0"
                If l1.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l2.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l3.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l4.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l5.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                SetColor(lDG1, "1")
            Else
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
        End With
        ' The column total is rebuilt from all six cells on every write, so an earlier bonus is
        ' never counted twice.
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        ' The +30 bonus applies only after all six cells are filled and their sum reaches 60. For
        ' example, a sum of 62 becomes 92, while 59 stays 59.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If
        ' This row's total adds the eight column totals. Each must hold numeric text or CInt
        ' raises the error handled at Err2.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' The second-section value for this column is computed only once lDGMax, lDGMin and lDG1
        ' all have values.
        If lDGMax.Text <> "" And lDGMin.Text <> "" And lDG1.Text <> "" Then
            ' A Min value at or above Max, or a zero in lDG1, gives 0 rather than a zero or
            ' negative product.
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                lZ2DG.Text = "0"
            ElseIf lDG1.Text = "0" Then
                lZ2DG.Text = "0"
            Else
                ' For example, Max 28, Min 9 and lDG1 3 give 19*3 = 57 with no bonus. The same
                ' with lDG1 4 gives 76, which reaches 60 and becomes 106.
                lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
                If CInt(lZ2DG.Text) >= 60 Then lZ2DG.Text = CInt(lZ2DG.Text) + 30
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' The grand total sums all three row totals, and lZbir3 is read as it stands.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the remaining writes. When it reaches zero, GameOver4 gets both players'
        ' totals and the hand-over below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The move record receives lZ2DG and its new text, because this cell also changed the
        ' second section.
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, True, False, lZ2DG, lZbir2, lZ2DG.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        ' Upisano blocks a second write until it is cleared. bVecSeMenja and the swapped pct1/pct2
        ' visibility hand control to the other player.
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
' The error path repeats the turn hand-over, then forces the cell to "0". The cell is then treated
' as filled, and the other player does not get a stuck turn.
Err2:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, True, False, lZ2DG, lZbir2, lZ2DG.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing
        lDG1.Text = "0"
        Exit Sub
    End Sub

    Private Sub lDG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG2.Click
        On Error GoTo Err2
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' An empty lDG1 means the cell above is still open, so this cell is refused.
        If lDG1.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim DalNastvaiti As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
            If DalNastvaiti = MsgBoxResult.No Then Exit Sub
        End If

        ' Twos are scored by sum, not by count. For example, tags "2","2","6","2","4" give 6.
        Dim Vrenost As String = "2"
        With lDG2
            If .Text = "" Then
                .Text = "0"
                If l1.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l2.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l3.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l4.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                If l5.Tag = Vrenost Then .Text = CInt(.Text) + CInt(Vrenost)
                SetColor(lDG2, "2")
            Else
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
        End With
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If
        ' Only this row's total and the grand total change. lZbir2 is reused unchanged because
        ' lDG2 does not feed the second-section value.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Unlike lDG1, this call passes Nothing and "0" for the second-section arguments, since
        ' that section is untouched.
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
Err2:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0
        cBacaj.Enabled = True : cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing
        ' As in the lDG1 handler, the failed cell is written as "0" so the column can still be
        ' completed later.
        lDG2.Text = "0"
        Exit Sub
    End Sub

End Class
