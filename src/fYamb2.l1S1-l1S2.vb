' Records the second player's entry in the ones or twos cell of one score column, rebuilds the
' totals that depend on it and passes the turn. Shared form state gates each click: pct2 visible
' marks this player's turn, while Upisano, Najava or SlNajava refuse the entry. A cell scores the
' face times the number of dice whose Tag equals it, and the totals are then recomputed from label
' Text, so each total label read with CInt must hold a number. Each entry decrements BrPoteza, and
' at zero GameOver2 gets both players' totals instead of the turn passing.
Option Strict Off
Option Explicit On
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ones cell. Besides the common steps it also drives the SKALA total, because that formula
    ''' multiplies by this cell.
    ''' </summary>
    Private Sub l1S1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S1.Click
        ' lpult keeps its default of zero unless the prompt below is shown, so it equals
        ' MsgBoxResult.No only when the player declined.
        Dim lpult As MsgBoxResult
        ' Any runtime error after this point, such as CInt on an empty or non-numeric total label,
        ' jumps to Com, which still ends the move.
        On Error GoTo Com
        ' These checks return before any cell is touched, so a rejected click changes nothing and
        ' does not use up a move.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Return
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        End If

        ' With every die Tag empty the cell would score 0, so the player is asked to confirm
        ' rather than being blocked.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            lpult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If lpult = MsgBoxResult.No Then Exit Sub

        Dim wKocka As String
        ' wKocka is both the Tag value to match and the amount added for each match.
        wKocka = "1"
        ' ================================================================================================
        ' == Upis rezultata u polje ======================================================================
        ' ================================================================================================
        With l1S1
            ' A filled cell is never overwritten, and this exit happens before the move counter
            ' changes.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            ' Start from zero and add the face once per die whose Tag matches, e.g. Tags 1, 1, 3,
            ' 1, 5 give 3.
            .Text = "0"
            If l1.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l2.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l3.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l4.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l5.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            ' == Boje i pretplata ==============================================================================
            Call SetColor(l1S1, "1")
        End With
        ' ================================================================================================
        ' == SUMA ========================================================================================
        ' ================================================================================================
        l1ZS.Text = "0"
        ' The sum is rebuilt from all six cells each time, skipping empty ones, so it stays
        ' correct whichever cell was filled last.
        If Not l1S1.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If Not l1S2.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If Not l1S3.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If Not l1S4.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If Not l1S5.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If Not l1S6.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)
        ' The bonus applies only once all six cells are filled, e.g. 3, 8, 12, 16, 20, 24 sum to
        ' 83, which is at least 60, so the sum becomes 113.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            If CInt(l1ZS.Text) >= 60 Then
                ' BONUS ?
                l1ZS.Text = CInt(l1ZS.Text) + 30
            End If
        End If
        ' ================================================================================================
        ' == Mali BIR ====================================================================================
        ' ================================================================================================
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) _
                    + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' ================================================================================================
        ' == SKALA =======================================================================================
        ' ================================================================================================
        If Not l1SMax.Text = "" And Not l1SMin.Text = "" And Not l1S1.Text = "" Then
            ' Zero when l1SMin is not below l1SMax or when this cell is 0, otherwise (max minus
            ' min) times the ones value, e.g. 28, 9 and 4 give 76, which gets the 30 bonus for
            ' 106. While any of the three cells is empty the whole section is skipped and l1Z2S
            ' keeps its old value.
            If CInt(l1SMin.Text) >= CInt(l1SMax.Text) Then
                l1Z2S.Text = "0"
            ElseIf l1S1.Text = "0" Then
                l1Z2S.Text = "0"
            Else
                l1Z2S.Text = (CInt(l1SMax.Text) - CInt(l1SMin.Text)) * CInt(l1S1.Text)
                If CInt(l1Z2S.Text) >= 60 Then
                    ' BONUS ?
                    l1Z2S.Text = CInt(l1Z2S.Text) + 30
                End If
            End If
        End If
        ' ================================================================================================
        ' == Veliki BIR ==================================================================================
        ' ================================================================================================
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) _
                    + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        ' ================================================================================================
        ' == Ukupno ======================================================================================
        ' ================================================================================================
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Every completed entry uses up one move; at zero the game ends with lZBIR and lPlayer for
        ' the first player and l1ZBIR and lPlayer2 for the second, and the turn-passing steps are
        ' skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' Passes the clicked cell with the sum and totals it changed; the ones cell also
            ' passes l1Z2S and l1Zbir2 because it can change the SKALA total.
            AddPotez2(Me, sender, l1ZS, l1Zbir1, _
                    l1ZBIR, True, False, l1Z2S, l1Zbir2, l1Z2S.Text, True)
            ' Reset the throw counter and re-enable the throw button for the next player, and set
            ' Upisano so further clicks are refused while it stays set.
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            ' Swapping the turn pictures makes the pct2.Visible check refuse this player's next
            ' click.
            pct2.Visible = False : pct1.Visible = True
        End If
        Exit Sub
Com:
        ' The error path still uses up a move and passes the turn like the normal path; when moves
        ' remain it also writes 0 into the cell so it reads as filled, but when they run out the
        ' game ends and the cell is left as it was.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1ZS, l1Zbir1, _
                    l1ZBIR, True, False, l1Z2S, l1Zbir2, l1Z2S.Text, True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False : pct1.Visible = True
            l1S1.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the ones cell with face 2, but without the SKALA step, since only the ones cell
    ''' feeds that formula.
    ''' </summary>
    Private Sub l1S2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S2.Click
        Dim lpult As MsgBoxResult
        On Error GoTo Com
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Return
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Return
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            lpult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If lpult = MsgBoxResult.No Then Exit Sub

        Dim wKocka As String
        wKocka = "2"
        ' ================================================================================================
        ' == Upis rezultata u polje ======================================================================
        ' ================================================================================================
        With l1S2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            ' e.g. Tags 2, 2, 6, 2, 2 give 8.
            .Text = "0"
            If l1.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l2.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l3.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l4.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            If l5.Tag = wKocka Then .Text = CInt(.Text) + CInt(wKocka)
            ' == Boje i pretplata ==============================================================================
            Call SetColor(l1S2, "2")
        End With
        ' ================================================================================================
        ' == SUMA ========================================================================================
        ' ================================================================================================
        l1ZS.Text = "0"
        If Not l1S1.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If Not l1S2.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If Not l1S3.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If Not l1S4.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If Not l1S5.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If Not l1S6.Text = "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)
        ' Same rule as for the ones cell: 30 is added only when all six cells are filled and their
        ' sum is at least 60.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            If CInt(l1ZS.Text) >= 60 Then
                ' BONUS ?
                l1ZS.Text = CInt(l1ZS.Text) + 30
            End If
        End If
        ' ================================================================================================
        ' == Mali BIR ====================================================================================
        ' ================================================================================================
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) _
                    + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' ================================================================================================
        ' == Ukupno ======================================================================================
        ' ================================================================================================
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' With no SKALA change, the two lower-total controls are passed as Nothing with "0" as
            ' their value, and the two flags are the reverse of those the ones cell passes.
            AddPotez2(Me, sender, l1ZS, l1Zbir1, _
                    l1ZBIR, False, True, Nothing, Nothing, _
                    "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False : pct1.Visible = True
        End If
        Exit Sub
Com:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1ZS, l1Zbir1, _
                    l1ZBIR, False, True, Nothing, Nothing, _
                    "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False : pct1.Visible = True
            ' Marks the cell as filled with 0 after an error so it cannot be entered again.
            l1S2.Text = "0"
        End If

    End Sub

End Class
