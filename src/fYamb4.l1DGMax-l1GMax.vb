' Handles clicks on two "Max" cells (the DG and G columns) for the player whose turn is shown by
' pct2. Each handler checks that the move is allowed, then writes the sum of the five chosen dice
' into the cell. If that column's Min and ones cells are also filled, it scores the column as (Max
' − Min) × ones. It then recomputes the section and grand totals, uses up one move and records the
' entry with mPonistiUpis. Finally it clears the dice and hands the turn to pct1. Both handlers
' share form state: Upisano, Najava, Dirigovano, BrPoteza and the dice labels l1–l5, whose Tag
' holds each die's value.
Option Strict Off
Option Explicit On

Imports WMPLib

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Guards run in order and each exits without changing state: wrong player, already written
    ''' this turn, cell already filled, announced or directed play active, DG6 not yet filled, or
    ''' fewer than five dice chosen.
    ''' </summary>
    Private Sub l1DGMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DGMax.Click
        On Error GoTo Err_

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If l1DGMax.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If l1DG6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        ' Dice values come from the Tags, not the Texts, so Tag must hold a numeric value for each
        ' chosen die.
        l1DGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DGMax, "Max")
        ' Example: Max 28, Min 9, ones 3 gives (28−9)×3 = 57, so no bonus. With ones 4 it gives
        ' 76, which is at least 60, so 30 is added for 106. If Min is equal to or above Max, or
        ' the ones cell is "0", the score is 0.
        If l1DGMax.Text <> "" And l1DGMin.Text <> "" And l1DG1.Text <> "" Then
            If CInt(l1DGMin.Text) >= CInt(l1DGMax.Text) Then
                l1Z2DG.Text = "0"
            ElseIf l1DG1.Text = "0" Then
                l1Z2DG.Text = "0"
            Else
                l1Z2DG.Text = (CInt(l1DGMax.Text) - CInt(l1DGMin.Text)) * CInt(l1DG1.Text)
                If CInt(l1Z2DG.Text) >= 60 Then l1Z2DG.Text = CInt(l1Z2DG.Text) + 30  'Dodaj bonus od 30 poena
            End If
        End If
        ' Section 2 is rebuilt from all eight column cells, so each of them must already hold a
        ' number (e.g. "0") or CInt raises an error.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the moves left. Reaching zero ends the game before the undo record and
        ' the reset, so the board keeps its final state.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' The undo record gets the clicked label, the derived section cell, both totals and the
        ' derived cell's new text. It is added after the scores are final, so an undo sees the
        ' completed values.
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1Z2DG, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2DG.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0         'Resetuj brojac bacanja
        cBacaj.Enabled = True : cBacaj1.Enabled = True  'Enable dugme [Baci]
        Upisano = True 'upisao je
        Call OcistiSvaPolja()
        bVecSeMenja = True
        ' The turn passes to the other player by swapping which indicator picture is visible. The
        ' first guard in each handler relies on this.
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' With two moves left, if CheckDirigovana returns True, the indicators swap back so the
        ' same player moves again.
        If BrPoteza = 2 Then '---- 2 poteza znaci da je 1 polje na najavi ostalo ponovo igrac 1
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' On any runtime error, the message is shown but the turn is still completed with the same steps
' as the normal path. The cell is then forced to "0" at the end, so it counts as filled.
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1Z2DG, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2DG.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0         'Resetuj brojac bacanja
        cBacaj.Enabled = True : cBacaj1.Enabled = True  'Enable dugme [Baci]
        Upisano = True 'upisao je
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then '---- 2 poteza znaci da je 1 polje na najavi ostalo ponovo igrac 1
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Set last so the clicked cell is never left empty after a failed move.
        l1DGMax.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as the DG handler, but for the G column. Here the precondition is that l1GMin is
    ''' already filled, and the result goes to l1Z2g.
    ''' </summary>
    Private Sub l1GMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GMax.Click
        On Error GoTo Err_

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If l1GMax.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Min must be written before Max in this column, since the score needs both.
        If l1GMin.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        l1GMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1GMax, "Max")
        ' Example: Max 30, Min 12, ones 2 gives 36, so no bonus. With ones 5 it gives 90, at least
        ' 60, so the cell shows 120. An equal or higher Min, or zero ones, scores 0.
        If l1GMax.Text <> "" And l1GMin.Text <> "" And l1G1.Text <> "" Then
            If CInt(l1GMin.Text) >= CInt(l1GMax.Text) Then
                l1Z2g.Text = "0"
            ElseIf l1G1.Text = "0" Then
                l1Z2g.Text = "0"
            Else
                l1Z2g.Text = (CInt(l1GMax.Text) - CInt(l1GMin.Text)) * CInt(l1G1.Text)
                If CInt(l1Z2g.Text) >= 60 Then l1Z2g.Text = CInt(l1Z2g.Text) + 30  'Bonus od 30 poena
            End If
        End If
        ' Same eight-cell sum as in the DG handler. l1Z2g is the G column's share of section 2.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        ' Both totals and both player names go to GameOver4 when the last move is used up.
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' The undo record points at l1Z2g, so undoing this entry can restore the G column's
        ' section score and totals.
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1Z2g, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2g.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0         'Resetuj brojac bacanja
        cBacaj.Enabled = True : cBacaj1.Enabled = True  'Enable dugme [Baci]
        Upisano = True 'upisao je
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' Same repeat-turn rule as in the DG handler: with two moves left and CheckDirigovana
        ' True, the same player keeps the turn.
        If BrPoteza = 2 Then '---- 2 poteza znaci da je 1 polje na najavi ostalo ponovo igrac 1
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' As in the DG handler, an error still completes the turn, and the cell is written as "0" at the
' very end.
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1Z2g, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2g.Text, False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0         'Resetuj brojac bacanja
        cBacaj.Enabled = True : cBacaj1.Enabled = True  'Enable dugme [Baci]
        Upisano = True 'upisao je
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then '---- 2 poteza znaci da je 1 polje na najavi ostalo ponovo igrac 1
            If CheckDirigovana() = True Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Forced to "0" so the G Max cell counts as filled after an error.
        l1GMax.Text = "0"
    End Sub

End Class
