' Scores two cells of a directed column on a dice score sheet, each filled with the sum of the
' dice whose Tag equals that cell's face value. Both handlers follow the same sequence. They first
' check whose turn it is and the Upisano, Najava and Dirigovano flags, then score the cell and
' recompute the column subtotal, section sum and grand total. Next they count down BrPoteza, and
' finally pass the turn to the other player and clear the dice. Their error labels repeat the turn
' hand-over without scoring, so a failed write still uses up the move and leaves zero in the cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' A write is accepted only when the current player's marker pct1 is shown, nothing has been
    ''' written this turn, no field is announced, and this very cell is the directed one, which the
    ''' code detects by its text being "D".
    ''' </summary>
    Private Sub lDR5_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
Handles lDR5.Click

        ' Any runtime error after this point, such as CInt failing on non-numeric label text,
        ' jumps to Za, which still ends the turn.
        On Error GoTo Za
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True And lDR5.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Poruka4 keeps its default value when the prompt is not shown, so only an explicit No
        ' from the user stops the write.
        Dim Poruka4 As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Poruka4 = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine _
            & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Poruka4 = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Each die whose Tag is "5" adds five, so tags 5, 5, 2, 5 and an empty one give 15; with
        ' no match the cell stays "0".
        Dim vrednost = "5"
        With lDR5
            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
        End With


        ' lZSN is rebuilt from scratch from every filled cell of the column, skipping empty ones,
        ' so the subtotal grows as the column fills.
        lZSN.Text = "0"
        If lDR1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR1.Text)
        If lDR2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR2.Text)
        If lDR3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR3.Text)
        If lDR4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR4.Text)
        If lDR5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR5.Text)
        If lDR6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR6.Text)
        ' The 30-point bonus applies only when all six cells hold values and their sum is at least
        ' 60, so 62 becomes 92 while 59 stays 59.
        If lDR1.Text <> "" And lDR2.Text <> "" And lDR3.Text <> "" And lDR4.Text <> "" _
            And lDR5.Text <> "" And lDR6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If

        ' lZbir1 adds this section's column subtotals and lZBIR adds the three section sums, so
        ' each of these labels must hold an integer string or CInt raises and control jumps to Za.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) _
        + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the remaining moves; at zero, GameOver4 receives both players' totals
        ' and names, and the turn reset below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the throw counters and re-enabling both throw buttons lets the next player
        ' start a fresh turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Clearing Dirigovano and setting Upisano ends the directed state, and the yellow
        ' foreground plus SetColor restyle the now-filled cell.
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR5.ForeColor = Color.Yellow
        SetColor(lDR5, "5")
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        ' Swapping pct1 for pct2 passes the turn, and from then on the first guard rejects clicks
        ' here.
        pct1.Visible = False
        pct2.Visible = True
        ' The dice labels lose their text, tags and images, and both cIzaberi buttons stay
        ' disabled until the next throw.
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

        Exit Sub
' This error path shows the error text, then applies the same move count and turn hand-over as the
' normal path, but without SetColor.
Za:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR5.ForeColor = Color.Yellow
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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

        ' The cell is forced to "0" last, so a failed write is recorded as zero. This happens
        ' after AddPotez4 and the totals have already run.
        lDR5.Text = "0"
    End Sub
    ''' <summary>
    ''' Follows the same flow as the lDR5 handler for the cell lDR6, with six as the face value, and
    ''' its guards, totals and turn hand-over match step for step.
    ''' </summary>
    Private Sub lDR6_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles lDR6.Click

        On Error GoTo za
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True And lDR6.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' As with Poruka4, an unprompted Poruka6 keeps its default value and does not stop the
        ' write.
        Dim Poruka6 As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Poruka6 = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine _
            & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Poruka6 = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Each die whose Tag is "6" adds six, so tags 6, 6, 6, 1 and 3 give 18.
        Dim vrednost = "6"
        With lDR6
            .Text = "0"
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
        End With


        lZSN.Text = "0"
        If lDR1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR1.Text)
        If lDR2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR2.Text)
        If lDR3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR3.Text)
        If lDR4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR4.Text)
        If lDR5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR5.Text)
        If lDR6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR6.Text)
        ' The same bonus rule applies: once all six cells are filled, a column sum of 60 or more
        ' gains 30.
        If lDR1.Text <> "" And lDR2.Text <> "" And lDR3.Text <> "" And lDR4.Text <> "" _
            And lDR5.Text <> "" And lDR6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) _
        + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' When the last move is written here, GameOver4 is called before the sound, AddPotez4 and
        ' the turn reset.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR6.ForeColor = Color.Yellow
        SetColor(lDR6, "6")
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        Exit Sub
' On error the turn still ends and lDR6 is finally set to "0", just as in the lDR5 handler.
za:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR6.ForeColor = Color.Yellow
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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

        lDR6.Text = "0"
    End Sub

End Class
