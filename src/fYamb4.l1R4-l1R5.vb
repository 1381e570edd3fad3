' Scores the fours and fives cells in one player's upper column of a Yamb-style score sheet when
' those labels are clicked. Each handler checks shared turn flags and the throw counter, then sums
' the dice whose Tag matches the cell's face. It recomputes the column subtotal with its bonus,
' and then the sheet totals. It then counts down the remaining moves in BrPoteza and either ends
' the game through GameOver4 or records the move with AddPotez4, clears the dice and passes the
' turn by swapping pct2 and pct1. Any runtime error jumps to a handler that repeats the same
' turn-ending steps.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1R4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R4.Click
        Dim ispravan As String = "4"
        Dim odg As MsgBoxResult

        ' Every error raised from here on lands at on_error2, whether it comes from the guards,
        ' the scoring or a CInt conversion.
        On Error GoTo on_error2
        ' Entry is refused unless pct2 is shown, nothing has been written this turn, no announced
        ' or directed cell binds the turn, and exactly one throw has been made; the throw-count
        ' rule is waived once BrPoteza is 1 or less.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub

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

        If lBacanje.Text <> "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' Die labels carry their face value as text in Tag, so five empty Tags mean no dice are
        ' held; when any die is tagged odg keeps its default value, and only an explicit No stops
        ' the entry.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If odg = MsgBoxResult.No Then Exit Sub
        With l1R4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The score is the face value times the number of dice showing it: tags 4, 4, 2, 4, 6
            ' give 0+4+4+4 = 12.
            .Text = "0"

            If l1.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l2.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l3.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l4.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l5.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            ' On the last remaining move a throw count other than 1 gets past the guard above, and
            ' the cell is then filled with 0 instead of the dice sum.
            If BrPoteza = 1 And lBacanje.Text <> "1" Then .Text = "0"
            Call SetColor(l1R4, "4")
        End With

        ' The column subtotal is rebuilt from scratch on every entry and skips empty cells. A full
        ' column of six cells reaching 60 earns 30 extra, so 3+8+12+16+20+24 = 83 becomes 113,
        ' while a full column totalling 59 stays 59.
        l1ZR.Text = "0"
        If l1R1.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If l1R2.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If l1R3.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If l1R4.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If l1R5.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If l1R6.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If

        ' Each of the eight subtotals and three column totals goes through CInt, so every one must
        ' hold numeric text; an empty label raises an error and takes the on_error2 path.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the moves left, and reaching 0 ends the game with both players' totals
        ' and names instead of passing the turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            ' The move is recorded and the turn state is reset for the other side: both throw
            ' counters go back to 0, the throw buttons are enabled again, and Upisano is set so
            ' this side cannot write a second time.
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' Hiding pct2 and showing pct1 hands over the turn, so the pct2 guard at the top
            ' rejects further clicks here.
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = "" 'mora da bude pre lBacanje.Text="0"!!!!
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

            ' The dice-selection buttons stay disabled and the die images stay blank until a new
            ' throw.
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing

            ' With exactly two moves left and CheckDirigovana returning True, the swap just made
            ' is undone so this side plays again.
            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
            End If
        End If
        Exit Sub
on_error2:
        ' Shows the error text and then consumes the move exactly as the normal path does, so a
        ' failed entry still costs a move.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = "" 'mora da bude pre lBacanje.Text="0"!!!!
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

            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
            End If
        End If
        ' Reached only when the game goes on; the cell is set to 0 so later subtotal passes treat
        ' it as filled.
        l1R4.Text = "0"
    End Sub

    ''' <summary>
    ''' Follows the same sequence as l1R4_Click but counts fives into l1R5, so tags 5, 5, 5, 1, 3
    ''' score 15.
    ''' </summary>
    Private Sub l1R5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R5.Click
        Dim ispravan As String = "5"
        Dim odg As MsgBoxResult

        On Error GoTo on_error2
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub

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

        If lBacanje.Text <> "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' As above, odg is asked for only when no die is tagged; otherwise it keeps its default
        ' value and the entry goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If odg = MsgBoxResult.No Then Exit Sub
        With l1R5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"

            If l1.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l2.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l3.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l4.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            If l5.Tag = ispravan Then .Text = CInt(.Text) + CInt(ispravan)
            ' The same last-move rule applies: with BrPoteza at 1 and a throw count other than 1,
            ' the cell gets 0.
            If BrPoteza = 1 And lBacanje.Text <> "1" Then .Text = "0"
            Call SetColor(l1R5, "5")
        End With

        l1ZR.Text = "0"
        If l1R1.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If l1R2.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If l1R3.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If l1R4.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If l1R5.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If l1R6.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        ' The bonus needs all six cells non-empty, so 60 from a full column becomes 90, but an
        ' equal sum with one cell still empty gets nothing.
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Reaching 0 here ends the game; any other value sends control through the turn handover
        ' below.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = "" 'mora da bude pre lBacanje.Text="0"!!!!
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

            ' A second turn is granted only at exactly two moves left, the point where
            ' CheckDirigovana is consulted.
            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
            End If
        End If
        Exit Sub

on_error2:
        ' This mirrors the handler in l1R4_Click, so the move still counts and the turn passes
        ' even after a failure.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = "" 'mora da bude pre lBacanje.Text="0"!!!!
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

            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
            End If
        End If
        ' The fives cell is marked 0 after an error unless the game has ended, and that value
        ' feeds into the next subtotal rebuild.
        l1R5.Text = "0"
    End Sub

End Class
