' Handles clicks on three score cells (l1NFul, l1NKare, l1NYamb), and all three follow the same
' pipeline. A chain of guards may show a message and exit early. Otherwise the dice Tags of l1–l5
' are scored through mDetermine1, the column subtotal and the grand totals are updated, and the
' cell is marked through its lDR label and the shared Dirigovano flag. BrPoteza is then
' decremented, and the handler either ends the game through GameOver4 or records the move with
' AddPotez4 and hands the turn from pct2 to pct1. The handlers share the form-level flags Upisano,
' RightButton, Dirigovano and Najava, plus the counter BrPoteza. Any runtime error jumps to the
' Err1 block, which reports it, runs the same bookkeeping and leaves the cell showing "0".
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards run in a fixed order and each one exits on failure: it must be the turn shown by
    ''' pct2, nothing may be written yet, a pending right-click is consumed, the cell is not already
    ''' used, an announcement (or lBacanje "1") is in force, the announcement matches "Ful", and the
    ''' cell is empty.
    ''' </summary>
    Private Sub l1NFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NFul.Click

        ' Y keeps its default value unless the prompt below is shown, and that default is not
        ' MsgBoxResult.No, so skipping the prompt lets the write proceed.
        Dim Y As MsgBoxResult

        ' From here on any runtime error, for example CInt on a non-numeric total label, jumps to
        ' Err1 instead of propagating.
        On Error GoTo Err1

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A right-click sets RightButton before this Click fires, so the flag is cleared and the
        ' left-click logic is skipped once.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without an announcement the cell can only be filled while lBacanje shows "1"; any other
        ' value is rejected.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "Ful" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1NFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Or means the prompt appears as soon as any single die label has an empty Tag.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            Y = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If

        If Y = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreFul receives the five Tag values as they are, so empty Tags from unselected dice
        ' are passed through when the user answered Yes.
        l1NFul.Text = mDetermine1.ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(l1NFul, "Ful")

        ' The cell value is added to the running column subtotal, for example 30 + 38 = 68, and
        ' the section and grand totals below are then rebuilt from scratch rather than
        ' incremented.
        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NFul.Text)
        ' The section total is the sum of eight subtotal labels. All of them must hold integer
        ' text, or CInt raises an error and control goes to Err1.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' The grand total for this sheet is the sum of its three section totals, so it must be
        ' recomputed after l1Zbir3 changes.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        lDRFul.Text = "D"

        ' Setting Dirigovano blocks every other handler in this file through its guard, and
        ' lDirigovana records which cell caused it.
        Dirigovano = True
        lDirigovana.Text = "Ful"
        lDRFul.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        ' BrPoteza counts remaining moves. Reaching 0 ends the game before AddPotez4 or any reset
        ' runs, and GameOver4 receives the freshly updated l1ZBIR.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        ' The move is recorded only after the totals are final, because the updated subtotal and
        ' total labels are passed in.
        AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
        ' Upisano blocks a second write in the same turn until other code clears it.
        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        ' Swapping pct2 for pct1 is what passes the turn; the first guard of every handler here
        ' depends on pct2 being visible.
        pct2.Visible = False
        pct1.Visible = True

        ' The dice labels are wiped (Text, Tag and Image) so the next player's selection cannot
        ' reuse these values.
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

        ' With exactly two moves left and CheckDirigovana returning True, the turn swap above is
        ' undone and the same player continues.
        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then

                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If


        Exit Sub

' The error path repeats the normal bookkeeping so that the game still advances after a failure.
' The cell gets "0" only at the very end, after AddPotez4 and the resets.
Err1:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        lDRFul.Text = "D"

        Dirigovano = True
        lDirigovana.Text = "Ful"
        lDRFul.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        ' The move counter is decremented here as well, so a failed write still consumes a move
        ' and can trigger GameOver4.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

        ' The cell is set to "0" so that the filled-cell guard rejects it from now on.
        l1NFul.Text = "0"

        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then

                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If


    End Sub

    ''' <summary>
    ''' Same pipeline as the Ful handler, with two differences: the announcement must be "Kare", and
    ''' the dice prompt has a different condition.
    ''' </summary>
    Private Sub l1NKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NKare.Click

        Dim Y As MsgBoxResult

        On Error GoTo Err1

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

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "Kare" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1NKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' And means the prompt appears only when no die has a Tag. With at least one die selected,
        ' the score is written without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            Y = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If Y = MsgBoxResult.No Then
            Exit Sub
        End If

        ' As with Ful, the returned score becomes the cell text and is later read back through
        ' CInt for the subtotal.
        l1NKare.Text = mDetermine1.ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(l1NKare, "Kare")

        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        lDRKare.Text = "D"

        Dirigovano = True
        ' lDirigovana names this cell, so it reflects whichever handler last succeeded or failed.
        lDirigovana.Text = "Kare"
        lDRKare.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        ' At zero remaining moves GameOver4 gets both grand totals and player names, and the dice
        ' state below is left untouched.
        If BrPoteza = 0 Then

            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If

        Exit Sub

' The error path mirrors the successful one: the cell is marked, the move is counted and recorded,
' and the turn is handed over.
Err1:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        lDRKare.Text = "D"

        Dirigovano = True
        lDirigovana.Text = "Kare"
        lDRKare.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

        ' The Kare cell is filled with "0" only after all resets, so a second click is stopped by
        ' the filled-cell guard.
        l1NKare.Text = "0"

        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then

                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Same pipeline as the Ful handler, requiring the announcement "Yamb" and prompting when any
    ''' die lacks a Tag.
    ''' </summary>
    Private Sub l1NYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NYamb.Click

        Dim Y As MsgBoxResult

        On Error GoTo Err1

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

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "Yamb" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1NYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Like Ful, and unlike Kare, a single missing Tag is enough to ask for confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            Y = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If

        If Y = MsgBoxResult.No Then
            Exit Sub
        End If


        ' ScoreYamb gets the same five Tags. Its result feeds the shared column subtotal l1Z3N, so
        ' all three cells add into that one label.
        l1NYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        mMain.SetColor(l1NYamb, "Yamb")

        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        lDRYamb.Text = "D"

        Dirigovano = True
        lDirigovana.Text = "Yamb"
        lDRYamb.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        ' Like the other handlers, this decrement happens on both the success path and the error
        ' path, so each click that passes the guards consumes one move.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

        ' This re-check runs only when BrPoteza has fallen to exactly 2, and it gives the turn
        ' back by showing pct2 again.
        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then

                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If


        Exit Sub

' If the error occurred after the subtotal was already updated, that addition stays; only the cell
' text is replaced with "0".
Err1:

        MsgBox(Err.Description, MsgBoxStyle.Critical)


        lDRYamb.Text = "D"

        Dirigovano = True
        lDirigovana.Text = "Yamb"
        lDRYamb.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then

            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

        ' Filling the cell with "0" marks it as used, so later clicks stop at the filled-cell
        ' guard.
        l1NYamb.Text = "0"

        If BrPoteza = 2 Then

            If CheckDirigovana() = True Then

                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)

            End If

        End If


    End Sub

End Class
