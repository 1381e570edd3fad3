' Scores the Max cell of two rows, S and GD, in the column of the player whose turn is marked by
' pct2 being visible. Both handlers follow the same path: guard checks, writing the sum of the
' five selected dice, recomputing the row bonus and the running totals, counting the move,
' recording it through AddPotez4, and then clearing the dice and passing the turn to the pct1
' side. They share form-level state with the rest of the form: Upisano, Najava, Dirigovano,
' BrPoteza and bVecSeMenja. If any step raises a runtime error, the L0 block repeats the
' end-of-turn sequence and leaves the cell holding 0, so the move is still used up.
Option Strict Off
Option Explicit On
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each guard exits before any state changes, so a rejected click costs nothing and keeps the
    ''' turn.
    ''' </summary>
    Private Sub l1SMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1SMax.Click
        ' Once execution reaches L0, the cell is filled with 0 instead of a dice sum.
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set at the end of a successful entry, so a player can write only one cell per
        ' turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1SMax.Text <> "" Then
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
        ' Each of the five dice must carry a face value in its Tag before the sum can be taken.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The Max cell holds the plain sum of the five Tags, for example 6+6+5+6+5 = 28.
        l1SMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1SMax, "Max")
        ' The row bonus is computed only when Max, Min and the ones cell of this row are all
        ' filled, whichever of the three is entered last.
        If l1SMax.Text <> "" And l1SMin.Text <> "" And l1S1.Text <> "" Then
            ' The bonus is 0 when Min is not below Max, and also when the ones cell holds 0.
            If CInt(l1SMin.Text) >= CInt(l1SMax.Text) Then
                l1Z2S.Text = "0"
            Else
                If l1S1.Text = "0" Then
                    l1Z2S.Text = "0"
                Else
                    ' The bonus is the Max−Min spread multiplied by the ones cell. For example,
                    ' Max 28, Min 8 and ones 3 give 20×3 = 60, which reaches the threshold, so 30
                    ' is added for a bonus of 90.
                    l1Z2S.Text = (CInt(l1SMax.Text) - CInt(l1SMin.Text)) * CInt(l1S1.Text)
                    If CInt(l1Z2S.Text) >= 60 Then l1Z2S.Text = CInt(l1Z2S.Text) + 30
                End If
            End If
        End If
        ' CInt on an empty Text raises an error, so every one of the eight Z2 cells must already
        ' hold a number. Otherwise control jumps to L0.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the remaining entries. When it reaches 0, GameOver4 receives both
        ' players' totals, and the handler exits without resetting the dice or the turn.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
        End If
        ' The move is logged with the bonus cell and both sum cells, which lets the bonus and
        ' totals shown after this entry be reproduced.
        AddPotez4(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' The turn passes to the pct1 player. pct2 being hidden is what makes the first guard
        ' reject further clicks in this column.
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

        ' With exactly two entries left, CheckDirigovana can return the turn to this player,
        ' reversing the visibility swap made just above.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The error path runs the same end-of-turn steps as the normal path, so a failure still counts as
' a move and hands over the turn.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
        End If
        AddPotez4(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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

        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Writing 0 last marks the cell as filled, so the "already filled" guard blocks it
        ' afterwards. This line is skipped if the game ended above.
        l1SMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Mirrors l1SMax_Click for the GD row, using l1GDMin, l1GD1 and l1Z2GD in place of the S
    ''' cells. Any change to the rules should be made in both handlers.
    ''' </summary>
    Private Sub l1GDMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GDMax.Click
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1GDMax.Text <> "" Then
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
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        l1GDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1GDMax, "Max")
        ' The same bonus rule applies here: Max 25, Min 10 and ones 4 give 15×4 = 60, so 30 is
        ' added for a bonus of 90. If Min is 25 or more, the bonus is 0.
        If l1GDMax.Text <> "" And l1GDMin.Text <> "" And l1GD1.Text <> "" Then
            If CInt(l1GDMin.Text) >= CInt(l1GDMax.Text) Then
                l1Z2GD.Text = "0"
            Else
                If l1GD1.Text = "0" Then
                    l1Z2GD.Text = "0"
                Else
                    l1Z2GD.Text = (CInt(l1GDMax.Text) - CInt(l1GDMin.Text)) * CInt(l1GD1.Text)
                    If CInt(l1Z2GD.Text) >= 60 Then l1Z2GD.Text = CInt(l1Z2GD.Text) + 30
                End If
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' The move is counted only after the totals are updated, so GameOver4 reads final sums
        ' when this was the last entry.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
        End If
        AddPotez4(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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

        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' Errors from the CInt conversions above arrive here, after Max may already have been written.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
        End If
        AddPotez4(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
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

        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' The cell ends as 0, which counts toward the Max side of any later bonus calculation for
        ' this row.
        l1GDMax.Text = "0"
    End Sub
End Class
