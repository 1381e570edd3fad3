' Handles clicks on the second player's announced-column cells for twos and threes, and turns a
' click into a score entry. Each handler checks the turn and announcement state, then writes the
' sum of the matching dice into the cell. It then recomputes the upper-section sum with its bonus,
' the column subtotal and the player's grand total. Finally it counts down the remaining moves and
' hands the turn to the first player. State such as Upisano, Najava, SlNajava, RightButton and
' BrPoteza is shared with the form's other handlers.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1N2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N2.Click

        ' Any runtime error jumps to eR, which still uses up the move and passes the turn on.
        On Error GoTo eR

        ' pct2 being visible marks the second player's turn, and nothing below runs otherwise.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano blocks a second entry in the same turn until another handler clears it.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A pending right-button flag swallows this one click and is reset.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without an announcement, this column accepts an entry only while lBacanje reads "1".
        If Najava = False And lBacanje.Text = "1" = False Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Once something is announced, only a cell already showing "N" may be filled.
        If Najava = True And l1N2.Text = "N" = False Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Result As MsgBoxResult

        ' If no die is selected, the player must confirm. When the dialog is not shown, Result
        ' keeps its default value, which is not vbNo, so the entry proceeds.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Result = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If Result = vbNo Then Exit Sub

        ' The face value being scored doubles as the Tag value that marks a die as counted.
        Dim bW As String = "2"

        With l1N2
            ' A cell is free when it is empty or shows the "N" announcement marker.
            If .Text = "" = False And .Text = "N" = False Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            .ForeColor = Color.Yellow
            ' Each die tagged "2" adds 2, so three such dice give 0+2+2+2 = 6.
            If l1.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l2.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l3.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l4.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l5.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            ' The field's text is reset to "0" first, so CInt never sees the "N" marker.
            SetColor(l1N2, "2")
        End With

        'ZBIR GORNJA POLJA

        l1ZN.Text = "0"

        ' The sum skips empty cells, so it stays valid while the column is only partly filled.
        If l1N1.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)

        ' The +30 bonus applies only when all six upper cells are filled and they total at least
        ' 60. For example, 62 becomes 92, while 59 stays 59.
        If Not l1N1.Text = "" And Not l1N2.Text = "" And Not l1N3.Text = "" _
        And Not l1N4.Text = "" And Not l1N5.Text = "" And Not l1N6.Text = "" _
        AndAlso CInt(l1ZN.Text) >= 60 Then
            l1ZN.Text = CInt(l1ZN.Text) + 30
        End If

        ' The column subtotal adds eight per-section sums, so each of those labels must already
        ' hold a number.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) _
        + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' The player's grand total is the sum of three block subtotals.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'KRAJ
        BrPoteza = BrPoteza - 1
        ' When the last move is used up, GameOver2 receives both players' names and totals and
        ' skips the turn hand-off below.
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The move is recorded with the refreshed sum labels, so it must come after the
        ' recalculation above.
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the throw count and re-enabling throwing prepares the next turn before the
        ' first player's indicator is shown.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

eR:
        ' After reporting the error, the same end-of-move steps run as on the normal path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        'KRAJ

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' The cell is set to 0 last, so a failed entry still leaves the field filled.
        l1N2.Text = "0"
        l1N2.ForeColor = Color.Yellow

    End Sub

    ''' <summary>
    ''' Same flow as the twos handler, but it scores threes into l1N3.
    ''' </summary>
    Private Sub l1N3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N3.Click

        On Error GoTo eR

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text = "1" = False Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The announced-cell check here looks at l1N3 itself.
        If Najava = True And l1N3.Text = "N" = False Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim Result As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Result = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If Result = vbNo Then Exit Sub

        ' With bW set to "3", two dice tagged "3" give 0+3+3 = 6.
        Dim bW As String = "3"

        With l1N3
            If .Text = "" = False And .Text = "N" = False Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            .ForeColor = Color.Yellow
            If l1.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l2.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l3.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l4.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            If l5.Tag = bW Then .Text = CInt(.Text) + CInt(bW)
            SetColor(l1N3, "3")
        End With

        'ZBIR GORNJA POLJA

        l1ZN.Text = "0"

        If l1N1.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text = "" = False Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)

        ' The bonus rule is the same as in the twos handler and reads all six upper cells.
        If Not l1N1.Text = "" And Not l1N2.Text = "" And Not l1N3.Text = "" _
        And Not l1N4.Text = "" And Not l1N5.Text = "" And Not l1N6.Text = "" _
        AndAlso CInt(l1ZN.Text) >= 60 Then
            l1ZN.Text = CInt(l1ZN.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) _
        + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'KRAJ
        BrPoteza = BrPoteza - 1
        ' Counting down BrPoteza is shared with every other entry handler, so each successful
        ' entry brings the game end one move closer.
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

eR:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        'KRAJ

        BrPoteza = BrPoteza - 1
        ' The error path also ends the game when no moves remain.
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' The failed threes entry is shown as 0 in yellow, like a normal entry.
        l1N3.Text = "0"
        l1N3.ForeColor = Color.Yellow

    End Sub

End Class
