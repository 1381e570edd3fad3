' Handles clicks on two score cells of the column whose total is paired with lPlayer2, and only
' while pct2 is visible. Each handler checks the turn, the cell and the dice, then writes the sum
' of the five selected dice. It derives the l1Z2* value from the max, min and "1" cells of the
' same sub-column, then recomputes the subtotal and grand total. It then lowers the shared move
' counter BrPoteza and either ends the game with GameOver4 or records the move with AddPotez4,
' clears the dice and hands the turn to the pct1 side.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1RMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles l1RMax.Click
        ' Any runtime error, such as CInt on a non-numeric Tag or Text, jumps to X. That path
        ' still spends the move.
        On Error GoTo X
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Parsed as (Text = Empty) = False, so a click on a cell that already holds a value is
        ' refused.
        If l1RMax.Text = [String].Empty = False Then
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
        If lBacanje.Text = "1" = False And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' All five dice must carry a Tag value, because the sum below reads every Tag.
        If l1.Tag = [String].Empty Or l2.Tag = [String].Empty Or l3.Tag = [String].Empty Or l4.Tag = [String].Empty Or l5.Tag = [String].Empty Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The cell value is the plain sum of the dice. For example, tags 6, 5, 4, 6, 3 give 24.
        l1RMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        ' On the last move, a write made after any throw other than the first still fills the
        ' cell, but with 0.
        If BrPoteza = 1 And lBacanje.Text = "1" = False Then l1RMax.Text = "0"
        SetColor(l1RMax, "Max")

        ' The derived value is computed only once the max, min and "1" cells are all filled.
        ' Otherwise l1Z2R keeps its value and only the totals are refreshed.
        If Not l1RMax.Text = [String].Empty And Not l1RMin.Text = [String].Empty And Not l1R1.Text = [String].Empty Then
            ' A min equal to or above the max scores 0 rather than a negative difference.
            If CInt(l1RMin.Text) >= CInt(l1RMax.Text) Then
                l1Z2R.Text = "0"
                GoTo E
            End If
            If l1R1.Text = "0" Then
                l1Z2R.Text = "0"
                GoTo E
            End If
            l1Z2R.Text = (CInt(l1RMax.Text) - CInt(l1RMin.Text)) * CInt(l1R1.Text)
            If CInt(l1Z2R.Text) >= 60 Then
                l1Z2R.Text = CInt(l1Z2R.Text) + 30
            End If
        End If
' Every one of these eight labels must hold a number. An empty or non-numeric Text raises an error
' and sends control to X.
E:      l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the entries left in the game. Reaching zero ends it before any turn
        ' handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' Totals and names are passed in pairs: lZBIR with lPlayer, and l1ZBIR with lPlayer2.
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Records the move with the clicked cell, the derived cell, the subtotal and total labels,
        ' and the derived value as text.
        AddPotez4(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' With Upisano True, further clicks are refused at the Upisano check.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Hiding pct2 makes this handler's first check refuse clicks until the turn returns.
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = [String].Empty
        l1.Text = "" : l1.Tag = [String].Empty
        l2.Text = "" : l2.Tag = [String].Empty
        l3.Text = "" : l3.Tag = [String].Empty
        l4.Text = "" : l4.Tag = [String].Empty
        l5.Text = "" : l5.Tag = [String].Empty
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' When two entries remain and CheckDirigovana returns True, the turn goes straight back to
        ' the pct2 side.
        If BrPoteza = 2 Then
            Dim b As Boolean = CheckDirigovana()
            If b = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The error path repeats the normal turn handover, so a failed entry still uses up one move.
X:      MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = [String].Empty
            l1.Text = "" : l1.Tag = [String].Empty
            l2.Text = "" : l2.Tag = [String].Empty
            l3.Text = "" : l3.Tag = [String].Empty
            l4.Text = "" : l4.Tag = [String].Empty
            l5.Text = "" : l5.Tag = [String].Empty
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            If BrPoteza = 2 Then
                Dim b As Boolean = CheckDirigovana()
                If b = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            ' The clicked cell is set to 0 last, after the handover, so it counts as filled. This
            ' does not happen when the error ended the game.
            l1RMax.Text = "0"
        End If
    End Sub

    Private Sub l1DMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
    Handles l1DMin.Click
        ' Same flow as l1RMax_Click, but working on l1DMax, l1DMin, l1D1 and l1Z2D.
        On Error GoTo X
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1DMin.Text = [String].Empty = False Then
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
        ' Order rule: the min cell of this sub-column is refused until l1DMax holds a value.
        If l1DMax.Text = [String].Empty Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = [String].Empty Or l2.Tag = [String].Empty Or l3.Tag = [String].Empty Or l4.Tag = [String].Empty Or l5.Tag = [String].Empty Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Unlike l1RMax, there is no throw-number check and no last-move zeroing. Any throw's dice
        ' sum is written.
        l1DMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DMin, "Min")

        If Not l1DMax.Text = [String].Empty And Not l1DMin.Text = [String].Empty And Not l1D1.Text = [String].Empty Then
            If CInt(l1DMin.Text) >= CInt(l1DMax.Text) Then
                l1Z2D.Text = "0"
                GoTo E
            End If
            If l1D1.Text = "0" Then
                l1Z2D.Text = "0"
                GoTo E
            End If
            l1Z2D.Text = (CInt(l1DMax.Text) - CInt(l1DMin.Text)) * CInt(l1D1.Text)
            If CInt(l1Z2D.Text) >= 60 Then
                l1Z2D.Text = CInt(l1Z2D.Text) + 30
            End If
        End If
' Recomputed even when no derived value was written, so the totals always reflect the current
' l1Z2* labels.
E:      l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = [String].Empty
        l1.Text = "" : l1.Tag = [String].Empty
        l2.Text = "" : l2.Tag = [String].Empty
        l3.Text = "" : l3.Tag = [String].Empty
        l4.Text = "" : l4.Tag = [String].Empty
        l5.Text = "" : l5.Tag = [String].Empty
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Same rule as in l1RMax_Click: with two entries left and CheckDirigovana returning True,
        ' the pct2 side moves again.
        If BrPoteza = 2 Then
            Dim b As Boolean = CheckDirigovana()
            If b = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' On an error, the move is counted and the turn handed over exactly as on success.
X:      MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = [String].Empty
            l1.Text = "" : l1.Tag = [String].Empty
            l2.Text = "" : l2.Tag = [String].Empty
            l3.Text = "" : l3.Tag = [String].Empty
            l4.Text = "" : l4.Tag = [String].Empty
            l5.Text = "" : l5.Tag = [String].Empty
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            If BrPoteza = 2 Then
                Dim b As Boolean = CheckDirigovana()
                If b = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            ' Leaves a 0 in the min cell so it is treated as filled.
            l1DMin.Text = "0"
        End If
    End Sub

End Class
