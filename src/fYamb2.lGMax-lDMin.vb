' Handles clicks on three cells of the second score column (the G and R maximum cells and the D
' minimum cell), each writing the sum of the five chosen dice into the clicked cell. Each handler
' runs the same chain: turn and state guards, a rule on when the cell may be filled, writing the
' dice sum, recomputing the row score from the Max, Min and ones cells, refreshing the column and
' grand totals, then consuming one move. Shared form state ties them together. pct1 and pct2 show
' whose turn it is, Upisano blocks a second entry in one turn, Najava and SlNajava block entries
' while an announcement is pending, and BrPoteza counts the moves left before GameOver2 is called.
' If a runtime error occurs, each handler still consumes the move and passes the turn.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lGMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGMax.Click
        On Error GoTo hErr

        ' A hidden pct1 means the turn indicator is on the other player, so clicks from this side
        ' are refused.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Every completed entry below sets Upisano, so a second click in the same turn stops here.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Either kind of pending announcement blocks this cell, and both give the same message.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' In the G row, Min must be written before Max; an empty lGMin means this cell is not yet
        ' available.
        If lGMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Every die's Tag must hold a value, because the sum below converts all five with CInt.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' AŽURIRANJE NA EKRANU
        lGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lGMax, "Max")

        ' IZRAČUNAVANjE
        If lGMax.Text <> "" Then
            If lGMin.Text <> "" Then
                ' The row score is computed only when the ones cell lG1 is already filled;
                ' otherwise lZ2G keeps its previous text.
                If lG1.Text <> "" Then
                    ' A Min equal to or above Max scores 0. Otherwise the difference is multiplied
                    ' by the ones cell; for example, Max 28, Min 8 and ones 3 give 20 × 3 = 60.
                    If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                        lZ2G.Text = "0"
                    Else
                        If lG1.Text = "0" Then
                            lZ2G.Text = "0"
                        Else
                            lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
                            ' The 30 bonus starts at 60, so 59 stays 59 while 60 becomes 90.
                            If CInt(lZ2G.Text) >= 60 Then lZ2G.Text = CInt(lZ2G.Text) + 30
                        End If
                    End If
                End If
            End If
        End If
        ' The column total adds all eight row scores, and each must hold numeric text, since CInt
        ' of anything else raises an error that jumps to hErr.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Each entry uses up one move; reaching zero ends the game instead of passing the turn.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            ' GameOver2 receives this player's total and name, then l1ZBIR and lPlayer2. The
            ' sound, AddPotez2 and the turn switch are skipped on the final move.
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 runs before the reset, so it still gets this move's row score and totals.
            AddPotez2(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
            ' Resetting the throw count to 0 and enabling cBacaj prepares the next throw, while
            ' Upisano locks further entries.
            lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
            OcistiSvaPolja()
            ' Swapping the indicators hands the turn over, so this player's later clicks fail the
            ' pct1 check.
            pct1.Visible = False : pct2.Visible = True
        End If

        Exit Sub
hErr:
        ' A runtime error is reported, yet the move is still consumed and the turn still passes,
        ' so a failed entry does not keep the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
            lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
            ' The clicked cell is forced to "0" only when the game continues, and the row score is
            ' not recomputed here.
            lGMax.Text = "0"
        End If
    End Sub


    Private Sub lRMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRMax.Click
        On Error GoTo hErr

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lRMax.Text <> "" Then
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

        ' Unlike the G and D cells, lRMax has no rule tied to lRMin. It accepts an entry only
        ' right after the first throw, when lBacanje reads "1".
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' AŽURIRANJE NA EKRANU
        lRMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lRMax, "Max")

        ' IZRAČUNAVANjE
        If lRMax.Text <> "" Then
            If lRMin.Text <> "" Then
                If lR1.Text <> "" Then
                    If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                        lZ2R.Text = "0"
                    Else
                        If lR1.Text = "0" Then
                            lZ2R.Text = "0"
                        Else
                            ' The formula matches the G row: Max 25, Min 10 and ones 2 give 15 × 2
                            ' = 30, which is below 60, so no bonus is added.
                            lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                            If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
                        End If
                    End If
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' The R row score lZ2R and the refreshed totals are handed over before the throw state
            ' is reset.
            AddPotez2(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
            lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
        End If

        Exit Sub
hErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
            lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
            ' On the error path lRMax becomes "0" only if moves remain.
            lRMax.Text = "0"
        End If
    End Sub


    Private Sub lDMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDMin.Click
        On Error GoTo hErr

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDMin.Text <> "" Then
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

        ' The order is reversed compared with the G row, because lDMin needs lDMax filled first.
        If lDMax.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' AŽURIRANJE NA EKRANU
        lDMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lDMin, "Min")

        ' IZRAČUNAVANjE
        If lDMax.Text <> "" Then
            If lDMin.Text <> "" Then
                If lD1.Text <> "" Then
                    ' The Min just written is compared with the existing Max. For example, Max 12
                    ' and Min 15 score 0 for the row.
                    If CInt(lDMin.Text) >= CInt(lDMax.Text) Then
                        lZ2D.Text = "0"
                    Else
                        If lD1.Text = "0" Then
                            lZ2D.Text = "0"
                        Else
                            lZ2D.Text = (CInt(lDMax.Text) - CInt(lDMin.Text)) * CInt(lD1.Text)
                            ' With Max 27, Min 7 and ones 4, the row scores 20 × 4 = 80, which
                            ' reaches 60, so it becomes 110.
                            If CInt(lZ2D.Text) >= 60 Then lZ2D.Text = CInt(lZ2D.Text) + 30
                        End If
                    End If
                End If
            End If
        End If
        ' The column total is rebuilt from all eight row cells after lZ2D changes, so lZbir2 and
        ' lZBIR stay in step with it.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 receives lZ2D and its text, the score of the D row.
            AddPotez2(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)
            lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
        End If

        Exit Sub
hErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)
            lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False : pct2.Visible = True
            ' On the error path lDMin becomes "0" only if moves remain, which marks the cell as
            ' used without recomputing lZ2D.
            lDMin.Text = "0"
        End If
    End Sub

End Class
