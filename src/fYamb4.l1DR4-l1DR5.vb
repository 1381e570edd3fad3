' Handles clicks on two scoring cells of the column whose totals are passed to GameOver4 alongside
' lPlayer2, writing a score only while pct2 shows the turn is theirs, no write has been made yet
' and the clicked cell carries the "D" mark of a directed field. A write scores the dice whose Tag
' equals the cell's face value, then rebuilds the upper-section sum with its bonus, the part total
' l1Zbir1 and the grand total l1ZBIR. Each write decrements the shared counter BrPoteza; at zero
' GameOver4 decides the winner, otherwise the turn passes to pct1 and the shared flags and the
' dice labels l1 to l5 are cleared. A runtime error after the checks still ends the turn the same
' way and leaves the clicked cell at 0.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the fours cell; the guards run in order and each exits without changing any state, so
    ''' a refused click costs no move.
    ''' </summary>
    Private Sub l1DR4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DR4.Click
        On Error GoTo Err_Handler
        ' pct2 being visible marks this column's turn; a click while pct1 shows the turn is
        ' refused.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set to True once a cell is written, which limits a turn to one write.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' This cell can only be filled as the directed field, so a click with no direction active
        ' is rejected.
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A directed cell shows "D" in its Text until written; any other text means the direction
        ' points at a different cell.
        If Dirigovano = True And l1DR4.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Lupanje brojeva
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' Answering Yes goes on with no die selected, so every Tag test below fails and the
            ' cell is written as 0.
            If (MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo) = vbNo) Then Exit Sub
        End If
        ' Only dice whose Tag equals this face value count, so the score is 4 times the number of
        ' matching dice, for example Tags 4, 4, 2, 4, 6 give 12.
        Dim Broj As String = "4"
        With l1DR4
            ' The Text is reset to "0" first and used as the running sum, with CInt turning it
            ' back into a number on each addition.
            .Text = "0"
            If l1.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l2.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l3.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l4.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l5.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
        End With
        ' Zbir gornjeg dela
        l1ZSN.Text = "0"
        ' The upper sum is rebuilt from scratch over all six cells, skipping empty ones; a cell
        ' holding "D" or other non-numeric text makes CInt fail and jumps to Err_Handler.
        If l1DR1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR1.Text)
        If l1DR2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR2.Text)
        If l1DR3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR3.Text)
        If l1DR4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR4.Text)
        If l1DR5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR5.Text)
        If l1DR6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR6.Text)
        ' Zajamcen opsti poen
        If l1DR1.Text <> "" And l1DR2.Text <> "" And l1DR3.Text <> "" And l1DR4.Text <> "" And l1DR5.Text <> "" And l1DR6.Text <> "" Then
            ' The bonus needs all six cells filled and a sum of at least 60, for example
            ' 3+8+9+12+15+24 = 71 becomes 101; at 59 nothing is added.
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If
        ' Zbir prvog dela
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' Zbir
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the writes left in the game; the check against zero decides between
        ' ending the game and passing the turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' Odabir pobednika
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' The move is recorded with this cell as sender together with the three total labels
            ' it changed.
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            ' The yellow foreground and SetColor mark the cell as written.
            l1DR4.ForeColor = Color.Yellow
            SetColor(l1DR4, "4")
            ' Setting Upisano here blocks a second write until other code clears it for the next
            ' turn.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' Swapping the indicators hands the turn to the pct1 side, which is what the first
            ' guard checks on the next click.
            pct2.Visible = False
            pct1.Visible = True
            ' The dice state is wiped so the next player starts with no dice, no selection and the
            ' throw counters at 0.
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"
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
            ' With exactly two moves left and CheckDirigovana returning True, the turn comes
            ' straight back to this side; CheckDirigovana is called whenever this line runs,
            ' because And does not short-circuit.
            If BrPoteza = 2 And CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' Reached on any runtime error after On Error is set, including the CInt conversions above; the
' move is still counted and the turn still ends.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the normal end-of-turn steps but skips SetColor, so the cell gets
        ' only the yellow foreground.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' Odabir pobednika
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            ' When the game ends on this path, the method exits before the cell is set to 0.
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR4.ForeColor = Color.Yellow
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"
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
            If BrPoteza = 2 And CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Whatever partial value the cell held when the error struck is replaced by 0, so the move
        ' is recorded with a zero score.
        l1DR4.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the fives cell through the same sequence as the fours cell: the guards, the dice
    ''' count, the totals and the end-of-turn resets.
    ''' </summary>
    Private Sub l1DR5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DR5.Click
        On Error GoTo Err_Handler
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True And l1DR5.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Lupanje brojeva
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            If (MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo) = vbNo) Then Exit Sub
        End If
        ' A face value of 5 counts only dice tagged "5", so three fives give 15.
        Dim Broj As String = "5"
        With l1DR5
            .Text = "0"
            If l1.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l2.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l3.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l4.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
            If l5.Tag = Broj Then
                .Text = CInt(.Text) + CInt(Broj)
            End If
        End With
        ' Zbir gornjeg dela
        l1ZSN.Text = "0"
        If l1DR1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR1.Text)
        If l1DR2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR2.Text)
        If l1DR3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR3.Text)
        If l1DR4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR4.Text)
        If l1DR5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR5.Text)
        If l1DR6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR6.Text)
        ' Zajamcen opsti poen
        If l1DR1.Text <> "" And l1DR2.Text <> "" And l1DR3.Text <> "" And l1DR4.Text <> "" And l1DR5.Text <> "" And l1DR6.Text <> "" Then
            ' This cell has just been written, so the bonus depends only on the other five cells
            ' being filled and the total reaching 60.
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If
        ' Zbir prvog dela
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' Zbir
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' Odabir pobednika
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR5.ForeColor = Color.Yellow
            ' SetColor gets "5", which links the written cell to its face value.
            SetColor(l1DR5, "5")
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"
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
            ' Two moves left plus an open direction returns the turn at once, so the player can
            ' fill the remaining directed field.
            If BrPoteza = 2 And CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' On the error path BrPoteza still drops by one, so a failed write uses up a move just like a
' successful one.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' Odabir pobednika
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR5.ForeColor = Color.Yellow
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"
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
            If BrPoteza = 2 And CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Reached only when the error did not end the game; the fives cell is left holding 0.
        l1DR5.Text = "0"
    End Sub

End Class
