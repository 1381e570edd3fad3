' Handles clicks on three scoring cells of the sheet whose grand total is l1ZBIR, which can only
' be filled while pct2 is visible. Each handler runs the same checks and writes the sum of the
' five selected dice into its cell. It then recalculates that column's derived cell, the section
' total and the grand total. Finally it either ends the game when the shared counter BrPoteza
' reaches zero, or records the move with AddPotez2, resets the roll state and hands the turn over
' by swapping pct2 for pct1. The handlers share form state: Upisano blocks a second write in one
' turn, Najava and SlNajava block writes while an announcement is pending, and lBacanje holds the
' roll count.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    'Uradjeno!
    Private Sub l1GMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1GMax.Click
        ' Any runtime error, such as CInt on non-numeric text in one of the cells summed below,
        ' jumps to Greska, which still consumes the turn.
        On Error GoTo Greska

        'Validacija
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1GMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Cells in this column fill in a fixed order, so this cell opens only once l1GMin already
        ' holds a value.
        If l1GMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Each die label keeps its face value in Tag, and an empty Tag means that die has not been
        ' selected.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The score is the plain sum of the five dice, for example 6+6+5+5+4 = 26.
        l1GMax.Text = CStr(CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag))
        SetColor(l1GMax, "Max")

        'Izracunaj zbirnu
        If l1GMax.Text = "" Or l1GMin.Text = "" Or l1G1.Text = "" = True Then
            GoTo Dalje
        End If
        ' The derived cell scores zero unless the max strictly exceeds the min; for example, Max
        ' 20 and Min 20 gives 0.
        If CInt(l1GMin.Text) >= CInt(l1GMax.Text) Then
            l1Z2g.Text = "0"
        Else
            If l1G1.Text = "0" Then
                l1Z2g.Text = "0"
            Else
                ' The gap between max and min is multiplied by the ones cell, for example (27 - 8)
                ' * 3 = 57, which stays below 60 and gets no bonus.
                l1Z2g.Text = CStr((CInt(l1GMax.Text) - CInt(l1GMin.Text)) * CInt(l1G1.Text))
                ' A product of 60 or more earns 30 extra, so (28 - 8) * 3 = 60 becomes 90.
                If CInt(l1Z2g.Text) >= 60 Then
                    l1Z2g.Text = CStr(CInt(l1Z2g.Text) + 30)
                End If
            End If
        End If

Dalje:
        ' The section total is rebuilt from all eight derived cells rather than updated
        ' incrementally, so every one of them must hold integer text.
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        ' The grand total adds the three section totals and is shown on every write, even when the
        ' derived cell was skipped above.
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))

        ' BrPoteza is the remaining-move counter shared by both players, and the final write ends
        ' the game before any turn handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' GameOver2 receives the other sheet's total and player name first, then this sheet's.
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The move is logged with the derived cell and its current text, so the log matches what
        ' the totals now show.
        AddPotez2(Me, sender, l1Z2g, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2g.Text, False)

        ' Resetting the roll count and re-enabling the roll button lets the next player start
        ' fresh, and Upisano stops another write this turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        ' Swapping the two indicators passes the turn, which the pct2 check at the top of each
        ' handler relies on.
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

Greska:
        ' The error path repeats the normal end-of-turn steps, so a failed write still uses up a
        ' move and passes the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2g, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2g.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The clicked cell is set to zero last, so it counts as used with no score.
        l1GMax.Text = "0"
    End Sub

    'Uradjeno!
    Private Sub l1RMax_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1RMax.Click
        On Error GoTo Greska

        'Validacija
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1RMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This cell accepts a write only when exactly one roll has been made, with no fill-order
        ' constraint inside the column.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        l1RMax.Text = CStr(CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag))
        SetColor(l1RMax, "Max")

        'Izracunaj zbirnu
        If l1RMax.Text = "" Or l1RMin.Text = "" Or l1R1.Text = "" = True Then
            GoTo Dalje
        End If
        If CInt(l1RMin.Text) >= CInt(l1RMax.Text) Then
            l1Z2R.Text = "0"
        Else
            If l1R1.Text = "0" Then
                l1Z2R.Text = "0"
            Else
                ' This uses the same formula as the other columns, writing into l1Z2R; for example
                ' (25 - 10) * 4 = 60 becomes 90 with the bonus.
                l1Z2R.Text = CStr((CInt(l1RMax.Text) - CInt(l1RMin.Text)) * CInt(l1R1.Text))
                If CInt(l1Z2R.Text) >= 60 Then
                    l1Z2R.Text = CStr(CInt(l1Z2R.Text) + 30)
                End If
            End If
        End If

Dalje:
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The derived cell logged here is l1Z2R, the one this column feeds.
        AddPotez2(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, the failed cell ends up as zero after the turn has been handed
        ' over.
        l1RMax.Text = "0"
    End Sub

    'Uradjeno!
    Private Sub l1DMin_Click(ByVal sender As Object, ByVal e As EventArgs) Handles l1DMin.Click
        On Error GoTo Greska

        'Validacija
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1DMin.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' In this column the order runs the other way: the min cell opens only after l1DMax is
        ' filled.
        If l1DMax.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The min cell also stores the plain dice sum; it scores best when it is low relative to
        ' the max.
        l1DMin.Text = CStr(CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag))
        SetColor(l1DMin, "Min")

        'Izracunaj zbirnu
        If l1DMax.Text = "" Or l1DMin.Text = "" Or l1D1.Text = "" = True Then
            GoTo Dalje
        End If
        If CInt(l1DMin.Text) >= CInt(l1DMax.Text) Then
            l1Z2D.Text = "0"
        Else
            If l1D1.Text = "0" Then
                l1Z2D.Text = "0"
            Else
                ' For example, Max 29, Min 7 and ones 2 gives (29 - 7) * 2 = 44, with no bonus.
                l1Z2D.Text = CStr((CInt(l1DMax.Text) - CInt(l1DMin.Text)) * CInt(l1D1.Text))
                If CInt(l1Z2D.Text) >= 60 Then
                    l1Z2D.Text = CStr(CInt(l1Z2D.Text) + 30)
                End If
            End If
        End If

Dalje:
        l1Zbir2.Text = CStr(CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' l1Z2D is the derived cell for this column, and it is the one passed to the move log.
        AddPotez2(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' On error, the min cell is filled with zero after the turn has passed.
        l1DMin.Text = "0"
    End Sub

End Class
