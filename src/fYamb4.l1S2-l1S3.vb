' Scores the twos and threes cells of the second player's column, which feeds l1ZBIR and is paired
' with lPlayer2 in GameOver4. Each click handler first rejects the click if it is not this
' player's turn, if an entry was already made, or if an announced or directed field is pending. It
' then adds the face value once for every selected die showing that face, and recomputes the
' column's upper subtotal, its bonus and the grand totals. State shared with the rest of the form
' (BrPoteza, Upisano, Najava, Dirigovano and the pct1/pct2 turn markers) ties these handlers to
' the other moves. A successful write counts BrPoteza down and ends the game at zero; otherwise it
' records the move, clears the dice and passes the turn to the first player. Any runtime error
' runs the same end-of-move sequence and leaves the clicked cell at 0.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a click on the twos cell; the guard order matters, because each check exits before
    ''' the cell, totals or move counter are touched.
    ''' </summary>
    Private Sub l1S2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1S2.Click

        ' Any runtime error, such as CInt on a total label holding non-numeric text, jumps to
        ' greska, which still completes the move.
        On Error GoTo greska

        ' pct2 being visible marks the second player's turn, so the click is refused while the
        ' first player is playing.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano stays True after a write until something else clears it, so only one cell can be
        ' written per roll.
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

        'ako nije izabrana nijedna kockica
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' Answering Yes scores the cell with no dice, which gives 0 below.
            Dim p As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If p = MsgBoxResult.No Then Exit Sub
        End If


        ' poeni is compared with each die's Tag as a string, so a die counts only when its Tag is
        ' exactly "2".
        Dim poeni As String = "2"

        With l1S2

            ' An existing text, even "0", means the cell is already used.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' Starting from "0" keeps the cell non-empty even when no die matches, so a zero entry
            ' still counts as filled for the bonus check.
            .Text = "0"

            ' Each matching die adds 2; with tags 2, 2, 5, 2, 1 the cell reads 6.
            If l1.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l2.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l3.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l4.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l5.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))

            'izmeni boju obojenosti polja
            SetColor(l1S2, "2")

        End With

        ' Rebuilds the upper subtotal from scratch out of the six face cells, skipping empty ones,
        ' so repeated clicks never double-count.
        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S1.Text))

        If l1S2.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S2.Text))
        If l1S3.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S3.Text))
        If l1S4.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S4.Text))
        If l1S5.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S5.Text))
        If l1S6.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S6.Text))

        ' The bonus applies only once all six cells are filled; for example, cells summing to 62
        ' give l1ZS = 92, while 59 stays 59.
        If (l1S1.Text <> "") And (l1S2.Text <> "") And (l1S3.Text <> "") And (l1S4.Text <> "") And (l1S5.Text <> "") And (l1S6.Text <> "") Then
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CStr(CInt(l1ZS.Text) + 30)
        End If

        ' The column total adds all eight section subtotals, so each of those labels must already
        ' hold a number or CInt raises an error.
        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        ' The grand total for this player is the sum of the three column totals.
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))


        ' BrPoteza counts the remaining writes for both players; reaching zero finishes the game
        ' before any turn handover.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If


        sndPlay("upis.wav")
        ' Records this write as a move together with the updated subtotal and totals; the
        ' game-over exit above skips it.
        AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        'vracanje cekova na nulu
        lBacanje2.Text = 0
        ' Resetting both roll counters and re-enabling both roll buttons prepares the next
        ' player's first roll.
        lBacanje1.Text = 0
        'omoguci baj dugme
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        ' Upisano is set before the dice are cleared, so a second click on any guarded cell is
        ' refused until the flag is reset elsewhere.
        OcistiSvaPolja()
        bVecSeMenja = True

        ' Swapping the markers hands the turn to the first player, which makes the pct2 check
        ' above reject further clicks here.
        pct2.Visible = False
        pct1.Visible = True

        ' Clearing Text, Tag and Image of all five dice empties the selection, so the next scoring
        ' sees no leftover faces.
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

        'red prvog igraca
        If BrPoteza = 2 Then

            ' With two writes left, CheckDirigovana returning True hands the turn straight back to
            ' this player so the remaining announced field can be filled.
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If

        ' Exits here so the normal path does not fall into greska.
        Exit Sub
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        ' The handler repeats the whole end-of-move sequence, so a failed write still uses up a
        ' move and passes the turn; a new error inside this block is not caught by greska again
        ' and goes to the caller.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If


        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        'vracanje cekova na nulu
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        'omoguci baj dugme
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

        'red prvog igraca
        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If


        ' Runs only when the game is not over, and forces the cell to 0 whatever it held when the
        ' error occurred.
        l1S2.Text = CStr(0)

    End Sub

    ''' <summary>
    ''' Same flow as l1S2_Click, but for the threes cell.
    ''' </summary>
    Private Sub l1S3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1S3.Click

        On Error GoTo greska

        If pct2.Visible = False Then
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

        'ako nije izabrana nijedna kockica
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim p As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If p = MsgBoxResult.No Then Exit Sub
        End If


        ' Each die whose Tag is "3" adds 3; with tags 3, 3, 3, 6, 1 the cell reads 9.
        Dim poeni As String = "3"

        With l1S3

            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"

            If l1.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l2.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l3.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l4.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))
            If l5.Tag = poeni Then .Text = CStr(CInt(.Text) + CInt(poeni))

            'izmeni boju obojenosti polja
            SetColor(l1S3, "3")

        End With

        ' Rebuilds the upper subtotal the same way, so filling this cell can be what completes all
        ' six and triggers the +30 bonus.
        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S1.Text))

        If l1S2.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S2.Text))
        If l1S3.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S3.Text))
        If l1S4.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S4.Text))
        If l1S5.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S5.Text))
        If l1S6.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S6.Text))

        If (l1S1.Text <> "") And (l1S2.Text <> "") And (l1S3.Text <> "") And (l1S4.Text <> "") And (l1S5.Text <> "") And (l1S6.Text <> "") Then
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CStr(CInt(l1ZS.Text) + 30)
        End If

        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))


        ' Shares BrPoteza with every other cell handler, so any write that brings it to zero ends
        ' the game.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If


        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        'vracanje cekova na nulu
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        'omoguci baj dugme
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Marks the write as done before the handover, which blocks the other guarded cells for
        ' the rest of this turn.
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

        'red prvog igraca
        If BrPoteza = 2 Then

            ' The same directed-field check as for the twos cell may return the turn to this
            ' player.
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If

        Exit Sub
' The error path mirrors the one in l1S2_Click and ends by zeroing l1S3 instead.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If


        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        'vracanje cekova na nulu
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        'omoguci baj dugme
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

        'red prvog igraca
        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If

        ' Leaves the threes cell non-empty, so it counts as filled in later subtotal and bonus
        ' checks.
        l1S3.Text = CStr(0)

    End Sub

End Class
