' Two click handlers score column 1's fours and fives cells (l1S4 and l1S5) for the player whose
' turn is shown by pct2. Each handler runs a chain of guards, then sums every selected die whose
' Tag equals the cell's face value. It then rebuilds the column subtotal l1ZS, including the +30
' bonus, and the totals l1Zbir1 and l1ZBIR. Finally it spends one move from BrPoteza and either
' calls GameOver4 or passes the turn by swapping pct1 and pct2 and clearing the dice. Any runtime
' error jumps to ErrLabel, which repeats the turn-ending steps so the move still counts.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the fours cell; it is only accepted while pct2 is visible and no write, Najava or
    ''' Dirigovano is pending, and the cell itself must still be blank.
    ''' </summary>
    Private Sub l1S4_Click(ByVal sender As Object, _
     ByVal e As System.EventArgs) Handles l1S4.Click
        ' Any failed conversion below, such as CInt on a blank or non-numeric label, sends control
        ' to ErrLabel instead of leaving the turn half-finished.
        On Error GoTo ErrLabel

        ' pct2 visible marks this player's turn; the turn hand-off further down hides it, so a
        ' second click after writing is refused here.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Upisano is set to True once a cell is written, so only one cell can be filled per roll.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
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

        ' A blank Tag on all five dice means nothing was kept; the player may still confirm and
        ' score the cell, which then gets 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And _
           l5.Tag = "" Then
            If MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
             "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                Exit Sub
            End If
        End If

        ' The face value is held as a string so it can be compared directly with each die's Tag
        ' and converted with CInt for the sum.
        Dim s As String = "4"

        With l1S4
            ' A non-blank cell already holds a score, so it is never overwritten.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The cell starts at "0" so each matching die can add to it, and an empty selection
            ' still leaves a written 0.
            .Text = "0"
            ' Example: tags 4, 4, 2, 4, 6 give 0+4=4, 8, skip, 12, skip, so the cell shows 12.
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            SetColor(l1S4, "4")
        End With

        ' The subtotal is rebuilt from scratch over all six upper cells, skipping blank ones,
        ' rather than adjusted by the new value.
        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If l1S2.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If l1S3.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If l1S4.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If l1S5.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If l1S6.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)

        ' The bonus needs every one of the six cells filled; a partial column never gets it, even
        ' at 60 or more.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And _
           l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            ' Example: 3+6+9+12+15+18 = 63 reaches 60, so l1ZS becomes 93; 59 would stay 59.
            If CInt(l1ZS.Text) >= 60 Then _
             l1ZS.Text = CInt(l1ZS.Text) + 30
        End If

        ' The column total adds eight section labels; each must already hold a number, otherwise
        ' CInt raises and control goes to ErrLabel.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + _
         CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
         CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + _
         CInt(l1ZN.Text)
        ' The grand total for this player combines three column totals, so it reflects this write
        ' immediately.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Each written cell uses up one move; when the count reaches zero the game ends instead of
        ' passing the turn.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            ' The first player's total and name are passed first, followed by this player's l1ZBIR
            ' and lPlayer2.
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, _
             False, True, Nothing, Nothing, "0", True)

            ' The throw counters and both throw buttons are reset for the next roll.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True

            ' Upisano is set before the dice are cleared, so the guard above blocks any further
            ' write until something resets it.
            Upisano = True
            OcistiSvaPolja()

            bVecSeMenja = True

            ' Swapping the two pictures hands the turn over; the guard at the top then rejects
            ' clicks from this side.
            pct2.Visible = False
            pct1.Visible = True
            ' Clearing every die's Tag empties the kept-dice selection that the scoring and
            ' empty-selection checks read.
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
            ' When only two moves remain and CheckDirigovana returns True, pct2 is shown again, so
            ' this player moves once more and a message says why.
            If BrPoteza = 2 Then

                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", _
                           MsgBoxStyle.Information)
                End If
            End If
        End If

        Exit Sub
' The error path shows the error text, then still runs the full end-of-turn sequence, so a failed
' write costs the move just like a normal one.
ErrLabel:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, _
             False, True, Nothing, Nothing, "0", True)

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

                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", _
                           MsgBoxStyle.Information)
                End If
            End If

            ' On the error path the cell is set to "0" last, so the "already filled" check blocks
            ' it from then on; this is skipped when the game has ended.
            l1S4.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as the fours handler, but it scores fives into l1S5 and, on error, sets l1S5 to
    ''' "0".
    ''' </summary>
    Private Sub l1S5_Click(ByVal sender As Object, _
      ByVal e As System.EventArgs) Handles l1S5.Click
        On Error GoTo ErrLabel

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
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

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And _
           l5.Tag = "" Then
            If MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
             "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then

                Exit Sub
            End If
        End If

        ' Only dice whose Tag equals "5" count toward this cell.
        Dim s As String = "5"

        With l1S5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Example: tags 5, 1, 5, 5, 3 give 5, skip, 10, 15, skip, so the cell shows 15.
            .Text = "0"
            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
            SetColor(l1S5, "5")
        End With

        ' The subtotal is recomputed over all six upper cells here as well, so writing fives also
        ' updates the bonus check.
        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If l1S2.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If l1S3.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If l1S4.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If l1S5.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If l1S6.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)

        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And _
           l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            ' Reaching 60 only adds the bonus once all six upper cells hold a value.
            If CInt(l1ZS.Text) >= 60 Then _
             l1ZS.Text = CInt(l1ZS.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + _
         CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
         CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + _
         CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        ' With no moves left, the final totals go straight to GameOver4 and the turn is not handed
        ' over.
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, _
             False, True, Nothing, Nothing, "0", True)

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

                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", _
                           MsgBoxStyle.Information)
                End If
            End If
        End If

        Exit Sub
' A runtime error still consumes the move and passes the turn, as in the fours handler.
ErrLabel:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, _
             False, True, Nothing, Nothing, "0", True)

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

                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", _
                           MsgBoxStyle.Information)
                End If
            End If

            ' Marks the fives cell as used with a zero after an error.
            l1S5.Text = "0"
        End If
    End Sub

End Class
