' Handles clicks on the three Kare cells of the third score block, in columns DG, G and R. Each
' click writes a score from the currently selected dice and passes the turn to the other side.
' Every handler follows the same chain: rule checks that stop with a message, a confirmation when
' no die is selected, scoring through ScoreKare, and a rebuild of the column subtotal, block total
' and grand total. It then takes one move off BrPoteza, which can end the game, and resets the
' dice, throw counters and turn pictures. The handlers share form state such as Upisano, Najava,
' Dirigovano, BrPoteza and the l1–l5 dice labels, and any runtime error jumps to a label that
' still ends the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the Kare cell of the DG column. It also runs the turn-ending sequence that clears the
    ''' dice and hands play to the second player's picture.
    ''' </summary>
    Private Sub lDGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGKare.Click

        On Error GoTo gr

        ' pct1 being visible marks this side's turn. The end of a successful write hides it and
        ' shows pct2, so a second click is rejected here until the other side gives the turn back.
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set True at the end of each write and is never cleared in these handlers, so
        ' only one cell can be written per turn until other code resets it.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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

        ' The DG column has an order rule: Kare is accepted only once the Yamb cell of the same
        ' column already holds a value.
        If lDGYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rez As MsgBoxResult

        ' A die whose Tag is empty counts as not selected. With And, all five tests are evaluated,
        ' and the prompt appears only when every Tag is empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' rez keeps its default value of 0 when the prompt was not shown, so only an explicit No
        ' answer stops the write.
        If rez = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreKare works only from the dice Tags, so dice that are shown but not selected do not
        ' count toward the score.
        lDGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lDGKare, "Kare")

        ' The column subtotal is kept as text and updated by integer addition; for example, "40"
        ' plus a score of "24" gives "64". Non-numeric text in either label raises an error that
        ' diverts to gr.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGKare.Text)


        ' The block total is rebuilt from all eight column subtotals instead of being incremented,
        ' so it stays consistent even if another subtotal changed elsewhere.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
        CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        ' BrPoteza counts the writes left. When it reaches zero, GameOver4 receives both grand
        ' totals and both player names, and the sound, move record and reset below are skipped.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' AddPotez4 gets the clicked cell as sender along with the column subtotal, block total
        ' and grand total it should record for this move.
        AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Marks the turn as written so further cell clicks are refused by the Upisano check.
        Upisano = True

        ' After the shared cleanup, the dice labels are emptied one by one: text, selection Tag
        ' and picture, plus the throw count and the announcement label.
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

' Any runtime error after On Error lands here, for example a CInt on non-numeric label text. The
' message is shown and then the same turn-ending steps run, so play never stalls on this side.
gr:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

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

        ' The cell is set to "0" as the last step, after AddPotez4 has already run, so the
        ' recorded move and totals may not include it.
        lDGKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the DG handler, but for column G. Its order rule depends on the G column's Yamb
    ''' cell.
    ''' </summary>
    Private Sub lGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGKare.Click

        On Error GoTo gr

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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

        ' As in DG, Kare in column G waits until the Yamb cell of that column is filled.
        If lGYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rez As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If rez = MsgBoxResult.No Then
            Exit Sub
        End If

        lGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lGKare, "Kare")

        ' Only the G subtotal changes here; the block total below still sums all eight subtotals.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGKare.Text)


        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
        CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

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

' The error path mirrors the one in the DG handler and ends the turn with this cell at "0".
gr:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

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

        ' The fallback zero is written only on the error path, after the turn has already been
        ' handed over.
        lGKare.Text = "0"

    End Sub

    ''' <summary>
    ''' Handles the R column, which has no order rule on the Yamb cell. It limits writes by throw
    ''' count instead, and can force the score to zero near the end of the game.
    ''' </summary>
    Private Sub lRKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRKare.Click

        On Error GoTo gr

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lRKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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
        ' While more than two moves remain, only the first throw is accepted. For example,
        ' BrPoteza 5 with lBacanje "2" is refused, while BrPoteza 2 with lBacanje "3" passes this
        ' check and is handled below.
        If lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rez As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If rez = MsgBoxResult.No Then
            Exit Sub
        End If

        lRKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        ' With exactly two moves left and a throw other than the first, the computed score is
        ' replaced by "0". With BrPoteza 1, the ScoreKare result is kept for any throw count.
        If BrPoteza = 2 And lBacanje.Text <> "1" Then

            lRKare.Text = "0"

        End If

        SetColor(lRKare, "Kare")

        ' The subtotal receives the possibly zeroed score, so a forced zero adds nothing to the R
        ' column.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRKare.Text)


        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + _
        CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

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

' The error path matches the other two handlers: it shows the error, uses up a move and ends the
' turn.
gr:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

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

        ' This fallback zero is written even when the first-throw rule was never checked, because
        ' the error may occur before or after that check.
        lRKare.Text = "0"

    End Sub


End Class
