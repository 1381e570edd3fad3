' Scores the selected dice into the first two cells of the lDG column, for the player whose turn
' is shown by pct1 being visible, and then rebuilds the column and grand totals. Both handlers run
' the same guards against the shared Upisano, Najava and SlNajava flags, fill their cell only
' once, recalculate lZDG, lZbir1 and lZBIR, and decrement the shared BrPoteza counter. When
' BrPoteza reaches zero, GameOver2 receives both players' totals. Otherwise AddPotez2 records the
' move, the roll state is reset, and the turn passes by swapping the visibility of pct1 and pct2.
' lDG2 can be filled only after lDG1, and only lDG1 feeds the second-block cell lZ2DG.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lDG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG1.Click
        ' Za 6 Glavnih Brojeva
        On Error GoTo Err_Renamed
        ' When pct1 is hidden it is the other player's turn, so the click changes nothing.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set True at the end of every write, so a second write in the same turn stops
        ' here.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Either announcement flag blocks writing into this column.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim rez As MsgBoxResult
        ' rez starts at the MsgBoxResult default of 0, which is not No, so the write goes ahead
        ' unless this prompt appears and is refused. Answering Yes writes a score of 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If rez = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim vrednost As String
        vrednost = "1"
        With lDG1
            ' Each cell takes one write only; any non-empty Text counts as filled.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The cell starts at 0 and gains the face value for each die whose Tag matches it; for
            ' example, tags 1,3,1,5,1 give 3.
            .Text = "0"
            If l1.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l2.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l3.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l4.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l5.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            SetColor(lDG1, "1")
        End With

        'Poeni Trenutni
        lZDG.Text = "0"
        ' The column total is rebuilt from every filled cell, so the order in which cells were
        ' filled does not change the sum.
        If lDG1.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        End If
        If lDG2.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        End If
        If lDG3.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        End If
        If lDG4.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        End If
        If lDG5.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        End If
        If lDG6.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        End If
        ' The 30 bonus applies only when all six cells are filled and their sum is at least 60;
        ' for example, 58 stays 58 and 60 becomes 90.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" AndAlso CInt(lZDG.Text) >= 60 Then
            lZDG.Text = CInt(lZDG.Text) + 30
        End If
        ' lZbir1 adds the eight first-block totals; CInt on an empty total label raises an error
        ' that jumps to Err_Renamed.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' Only this handler updates lZ2DG: (lDGMax - lDGMin) times this cell, or 0 when lDGMin is
        ' not below lDGMax or this cell is "0". For example, max 25, min 8 and cell 4 give 68,
        ' which reaches 60 and becomes 98.
        If lDGMax.Text <> "" And lDGMin.Text <> "" And lDG1.Text <> "" Then
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                lZ2DG.Text = "0"
            ElseIf lDG1.Text = "0" Then
                lZ2DG.Text = "0"
            Else
                lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
                If CInt(lZ2DG.Text) >= 60 Then 'Z2DG
                    lZ2DG.Text = CInt(lZ2DG.Text) + 30
                End If
            End If
        End If
        ' The second-block total is refreshed because lZ2DG may have just changed, and the grand
        ' total then adds the three block sums.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the remaining writes. At zero, GameOver2 gets this player's total and
        ' name plus the other player's l1ZBIR and name, and the handler returns before the turn
        ' hand-over.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' lDG1 passes the lZ2DG and lZbir2 labels and the lZ2DG value, while lDG2 passes Nothing
        ' and "0" in those positions.
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, True, False, lZ2DG, lZbir2, lZ2DG.Text, True)
        ' Resets the throw counter, re-enables rolling, marks the write as done, clears the dice,
        ' and hands the turn over by swapping pct1 and pct2.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Any runtime error in the handler lands here. The message is shown, but the turn is still
' consumed exactly as on success, and the cell is finally forced to "0" so that it counts as
' filled.
Err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, True, False, lZ2DG, lZbir2, lZ2DG.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lDG1.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same flow as lDG1_Click for face value 2, adding an ordering check and leaving
    ''' the second block untouched.
    ''' </summary>
    Private Sub lDG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG2.Click
        ' Za 6 Glavnih Brojeva
        On Error GoTo Err_Renamed
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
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
        ' Cells are filled top-down, so lDG2 waits until lDG1 holds a value.
        If lDG1.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim rez As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If rez = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim vrednost As String
        vrednost = "2"
        With lDG2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l2.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l3.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l4.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            If l5.Tag = vrednost Then
                .Text = CInt(.Text) + CInt(vrednost)
            End If
            SetColor(lDG2, "2")
        End With

        'Poeni Trenutni
        lZDG.Text = "0"
        If lDG1.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        End If
        If lDG2.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        End If
        If lDG3.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        End If
        If lDG4.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        End If
        If lDG5.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        End If
        If lDG6.Text <> "" Then
            lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        End If
        ' Same bonus rule as in lDG1_Click; filling lDG2 can complete the column only if lDG3 to
        ' lDG6 are already filled.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" AndAlso CInt(lZDG.Text) >= 60 Then
            lZDG.Text = CInt(lZDG.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' lZbir2 is not recomputed here, so the grand total reuses its current text.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Reaching zero ends the game before the sound, the move record or the turn swap.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Same error path as in lDG1_Click: the turn is consumed and lDG2 ends as "0".
Err_Renamed:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lDG2.Text = "0"
    End Sub

End Class
