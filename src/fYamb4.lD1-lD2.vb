' Handles clicks on the first two cells of a scoring column, writing the dice into the ones cell
' or the twos cell for the player whose turn marker pct1 is showing. Each handler refuses the
' write when it is not that player's turn, a write was already made, an announced or directed
' field is active, or the cell is filled. The twos cell also needs the ones cell filled first.
' After scoring, it rebuilds the column total lZD, the partial sum lZbir1 and the grand total
' lZBIR, then counts down BrPoteza and either ends the game through GameOver4 or records the move
' with AddPotez4. It then hands the turn over by swapping pct1 and pct2 and clearing the dice
' labels l1 to l5, whose Tag holds a die face as text.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Upis poena"

    Private Sub lD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD1.Click

        ' Any runtime error, such as CInt on non-numeric label text, jumps to lekK, which still
        ' ends the turn and leaves the cell at 0 so the game can go on.
        On Error GoTo lekK

        ' Keeps its default value when the prompt below is not shown, and that value is not
        ' MsgBoxResult.No, so the check after the prompt stops the write only when the player
        ' actually answered No.
        Dim iZapamti As MsgBoxResult

        ' A visible pct1 marks this player's turn; the end of this handler hides it and shows
        ' pct2.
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
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' No die carries a face value, so writing now would score zero; the player must confirm
        ' before going on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            iZapamti = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If iZapamti = MsgBoxResult.No Then Exit Sub

        Dim sKojaKocka = "1"

        With lD1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starting from 0 means a cell with no matching dice still ends as 0, which the
            ' non-empty check above then treats as filled.
            .Text = "0"
            ' Each die whose Tag equals the cell's face adds that face once; with tags 1, 1, 3, 1,
            ' 5 the cell reads 3.
            If l1.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l2.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l3.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l4.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l5.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            SetColor(lD1, "1")
        End With

        ' The column total is rebuilt from scratch over all six number cells, skipping empty ones,
        ' so it stays correct whatever order the cells were written in.
        lZD.Text = "0"
        If lD1.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        End If
        If lD2.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        End If
        If lD3.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        End If
        If lD4.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        End If
        If lD5.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        End If
        If lD6.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        End If
        ' The partial sum adds the eight column totals and the grand total adds the three partial
        ' sums, so every one of those labels must hold a number or CInt raises an error and
        ' control goes to lekK.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the writes left in the game; at zero the game ends here, before the
        ' sound, the move record and the turn hand-over.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZD, lZbir1, lZBIR, True, False, lZ2D, lZbir2, lZ2D.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        ' Reset for the next player: roll buttons back on, roll counters at zero, dice emptied,
        ' announcement shown as none and choice buttons off.
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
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

' The error path repeats the end-of-turn steps without recomputing the totals, so a failed write
' still uses up one move and passes the turn.
lekK:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZD, lZbir1, lZBIR, True, False, lZ2D, lZbir2, lZ2D.Text, False)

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

        ' Writing 0 marks the cell as filled, so it cannot be chosen again and the twos cell below
        ' it becomes available.
        lD1.Text = "0"

    End Sub

    ''' <summary>
    ''' Same flow as lD1_Click with face value 2, plus the rule that the ones cell must already be
    ''' filled.
    ''' </summary>
    Private Sub lD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD2.Click

        On Error GoTo lekK

        Dim iZapamti As MsgBoxResult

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
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cells in this column are filled top to bottom, so the twos cell waits until the ones
        ' cell holds a value.
        If lD1.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            iZapamti = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If iZapamti = MsgBoxResult.No Then Exit Sub

        Dim sKojaKocka = "2"

        With lD2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l2.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l3.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l4.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            If l5.Tag = sKojaKocka Then
                .Text = CInt(.Text) + CInt(sKojaKocka)
            End If
            SetColor(lD2, "2")
        End With

        lZD.Text = "0"
        If lD1.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        End If
        If lD2.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        End If
        If lD3.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        End If
        If lD4.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        End If
        If lD5.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        End If
        If lD6.Text <> "" Then
            lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' Called with different arguments than in lD1_Click: the two flags are swapped, no
        ' second-column labels are passed and the text argument is 0.
        AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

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

lekK:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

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

        ' On the error path this cell is left at 0, so it counts as filled and the next cell down
        ' can be chosen.
        lD2.Text = "0"

    End Sub

#End Region

End Class
