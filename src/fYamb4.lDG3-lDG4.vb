' Two click handlers score the third and fourth cells of the lDG column, counting dice showing 3
' or 4. Each one checks in turn that the move is allowed. It then sums the matching dice into the
' cell and rebuilds the column total, bonus included, and the grand totals. Next it spends one of
' the BrPoteza moves and either ends the game through GameOver4 or logs the move with AddPotez4
' and hands the turn to the other side by swapping pct1 and pct2. Any runtime error jumps to L0,
' which still spends the move and passes the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDG3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG3.Click

        ' From here on, a runtime error such as CInt on non-numeric Text jumps to L0 instead of
        ' leaving the move half done.
        On Error GoTo L0

        ' The checks run in this order: whose turn it is, whether this turn already wrote a cell,
        ' the Najava and Dirigovano flags, and then cell order.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cells fill top-down, so lDG3 is only accepted once lDG2 holds a value.
        If lDG2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim poruka As MsgBoxResult

        ' poruka keeps its default of zero, which never equals No, so the prompt at 40 can only
        ' cancel the move when no die has a Tag.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            poruka = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If poruka = MsgBoxResult.No Then Exit Sub

        Dim sTemp As String = "3"

        With lDG3
            ' A cell that already has text is never overwritten.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starting from 0, each die whose Tag is "3" adds 3. For example, Tags 3, 3, 5, empty
            ' and 3 give 9, and no match leaves 0.
            .Text = "0"

            If l1.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l2.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l3.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l4.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l5.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)

            SetColor(lDG3, "3")
        End With

        ' The column total is rebuilt from scratch and skips empty cells. When all six cells are
        ' filled and the sum is at least 60, 30 is added, so 62 becomes 92 while 59 stays 59.
        lZDG.Text = "0"

        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If

        ' lZbir1 adds the eight column totals, and lZBIR adds the three partial sums, so each of
        ' those labels must already hold a number.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the moves left. At zero, GameOver4 receives both players' totals and
        ' names, and the handler exits without logging or resetting.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' The move is logged with the clicked cell, the column total and both sums.
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' This resets the throw counters and re-enables both throw buttons. Upisano blocks a
        ' second write in this turn, and swapping pct1 for pct2 passes the turn so the guard at 9
        ' rejects further clicks here.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        ' Clearing Text, Tag and Image on l1 to l5 empties the dice for the next throw.
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub

' The error path repeats the end-of-move steps, so a failed score still costs a move and passes
' the turn.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' The cell is forced to "0" only after the reset and only when the game has not ended.
        ' This keeps it counted as filled so that lDG4 unlocks.
        lDG3.Text = "0"
    End Sub

    ''' <summary>
    ''' Mirrors lDG3_Click with face value 4, and requires lDG3 to be filled first.
    ''' </summary>
    Private Sub lDG4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG4.Click

        On Error GoTo L0

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cell order again: lDG4 opens only after lDG3 has a value.
        If lDG3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim poruka As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            poruka = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If poruka = MsgBoxResult.No Then Exit Sub

        Dim sTemp As String = "4"

        With lDG4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"

            ' Each die whose Tag is "4" adds 4. For example, Tags 4, 4, 4, 1 and empty give 12.
            If l1.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l2.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l3.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l4.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)
            If l5.Tag = sTemp Then .Text = CInt(.Text) + CInt(sTemp)

            SetColor(lDG4, "4")
        End With

        lZDG.Text = "0"

        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            ' The bonus rule is the same as for lDG3: all six cells filled and a sum of at least
            ' 60 adds 30.
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The move is spent before logging, so the final move ends the game without calling
        ' AddPotez4.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
' As in lDG3_Click, an error still spends the move, logs it and passes the turn.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Writing "0" marks lDG4 as filled after an error, which unlocks lDG5 and prevents a
        ' retry.
        lDG4.Text = "0"
    End Sub

End Class
