' Handles the second player's clicks on six score-sheet cells: the Yamb cells of five columns, and
' the Max cell of the D column, which adds up the dice. Each handler follows the same path. It
' checks shared form state (whose turn it is, whether a write already happened, the Najava and
' Dirigovano flags, and column order), scores the dice held in the Tags of l1 to l5, and
' recomputes the column subtotal, the block sum and the grand total. It then decrements BrPoteza
' and either ends the game through GameOver4 or hands the turn to the first player. That hand-over
' clears the dice and sets Upisano, so a second write in the same turn is refused. Each method's
' error handler repeats the hand-over, so a runtime error still uses up the move, and the clicked
' cell then ends as "0" unless the game ended.
Option Explicit On

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Second player's five of a kind in the free column, as lSYamb_Click for the first player.
    ''' The free column has no order rule.
    ''' </summary>
    Private Sub l1SYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SYamb.Click
        ' From here on, any runtime error jumps to L0, for example CInt on an empty or non-numeric
        ' label. L0 still ends the turn, so the move is used up.
        On Error GoTo L0
        ' pct2 being visible marks the second player's turn. The hand-over below hides pct2 and
        ' shows pct1, so after a write this check refuses further clicks from this player.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Return
        End If
        ' Upisano is set to True by every completed write below. This check stops a second write
        ' in the same turn, even if the turn indicator has not changed yet.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Return
        End If
        ' A written cell never has empty text, even when it scored nothing, because a zero score
        ' is stored as "0".
        If l1SYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Return
        End If
        ' Either pending flag refuses the write before the dice are looked at, so no state
        ' changes.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Return
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Return
        End If
        ' An empty Tag marks a die that was not picked. Answering No leaves every label and
        ' counter untouched. Answering Yes scores the dice as they are, empty Tags included.
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then
            Dim msg As MsgBoxResult = MsgBox("Niste izabrali sve kockice! Upisati?", vbYesNo)
            If msg = vbNo Then Exit Sub
        End If
        ' The score comes only from mDetermine1.ScoreYamb applied to the five Tags. Its result
        ' must be numeric text, because the CInt sums below read it back.
        l1SYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1SYamb, "Yamb")
        ' The column subtotal is increased rather than recomputed from its cells. For example, a
        ' subtotal of 40 and a score of 50 give 90.
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1SYamb.Text)
        ' The block sum is always rebuilt from all eight column subtotals. An empty subtotal makes
        ' CInt raise an error, which sends control to L0.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' The grand total is the sum of the three block sums. It is passed to GameOver4 alongside
        ' the first player's lZBIR.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the writes left. When it reaches 0 the game ends at once, so no
        ' hand-over happens and the dice stay on the board.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' The first player's total and name come first, then this player's total and name.
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' The arguments are the form, the clicked cell, and the subtotal, block sum and grand
            ' total that just changed. The Yamb handlers pass the same remaining arguments.
            AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            ' The throw counters return to zero and both throw buttons are enabled, so the next
            ' player starts rolling from scratch.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' This must be set before the turn indicators swap, so a repeated click during the
            ' hand-over is refused.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' The turn passes to the first player. pct1 and pct2 are the only turn markers these
            ' handlers test.
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            ' Each die's Text, Tag and Image are emptied. Until new dice are picked, the Tag check
            ' above treats all five as unpicked.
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
            ' The announcement display is reset, and both pick buttons stay disabled until the
            ' next throw.
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                ' With exactly two writes left, a True result from CheckDirigovana gives the turn
                ' straight back to the second player. Upisano stays True.
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                    ' This Return leaves the method on the normal path, just as the Exit Sub below
                    ' does in every other case.
                    Return
                End If
            End If
            'kraj
        End If
        ' Without this Exit Sub, a successful write would fall into L0 and repeat the hand-over.
        Exit Sub
L0:
        ' On the error path, the error text is shown first. The same move-consuming hand-over then
        ' runs, but no subtotal or total is recomputed, so the labels keep whatever values they
        ' had when the error occurred.
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    ' Unlike the normal path, there is no Return here, so the cell reset below
                    ' runs even when the turn goes back to this player.
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                End If
            End If
            'kraj
        End If
        ' This line runs only on the error path when the game did not end. Forcing the cell to "0"
        ' marks it as filled, so the Text check refuses it from now on.
        l1SYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Second player's five of a kind in the up-down column, as lGDYamb_Click for the first
    ''' player. It opens only once l1GDKare holds a value.
    ''' </summary>
    Private Sub l1GDYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GDYamb.Click
        ' Errors go to L0 exactly as in the S-column handler: the move is used up and the cell
        ' becomes "0".
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Return
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Return
        End If
        ' Once written, this cell can never be chosen again, because even a zero score leaves "0"
        ' in it.
        If l1GDYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Return
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Return
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Return
        End If
        ' This column is filled in order, so this field opens only once l1GDKare has a value.
        If l1GDKare.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Return
        End If
        ' The player may write with fewer than five dice picked. Declining returns with nothing
        ' changed.
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then
            Dim msg As MsgBoxResult = MsgBox("Niste izabrali sve kockice! Upisati?", vbYesNo)
            If msg = vbNo Then Exit Sub
        End If
        ' The cell text is whatever ScoreYamb returns for the five Tags. CInt on the next line
        ' depends on that text being numeric.
        l1GDYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GDYamb, "Yamb")
        ' Only the GD column's subtotal grows. For example, 35 plus 50 makes 85, which then feeds
        ' the block sum below.
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GDYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' The move counter is shared by both players' handlers in this form. Zero ends the game
        ' before the turn changes.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' The changed column subtotal and the third block's sums go to AddPotez4, followed by
            ' the arguments common to all Yamb cells.
            AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' Setting this flag is what stops a second write this turn, together with the turn
            ' indicators swapped just after.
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                ' When this returns True with two writes left, the second player keeps the turn
                ' and is told why.
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                    Return
                End If
            End If
            'kraj
        End If
        ' This keeps the normal path from reaching the error handler below.
        Exit Sub
L0:
        ' The move is still counted and the turn still changes, but the subtotal, block sum and
        ' grand total are not recomputed.
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                End If
            End If
            'kraj
        End If
        ' The error path always ends with the GD cell set to "0", unless GameOver4 ran.
        l1GDYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Second player's five of a kind in the DG column, as lDGYamb_Click for the first
    ''' player. Like it, this cell has no cell that must be filled first.
    ''' </summary>
    Private Sub l1DGYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DGYamb.Click
        ' As in the other handlers, an error does not cancel the move; L0 completes the hand-over.
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Return
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Return
        End If
        If l1DGYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Return
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Return
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Return
        End If
        ' A Yes answer scores whatever Tags exist, so unpicked dice reach ScoreYamb as empty Tags.
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then
            Dim msg As MsgBoxResult = MsgBox("Niste izabrali sve kockice! Upisati?", vbYesNo)
            If msg = vbNo Then Exit Sub
        End If
        ' The DG column gets its value the same way as the other Yamb cells: ScoreYamb over the
        ' five Tags.
        l1DGYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DGYamb, "Yamb")
        ' An incremental add keeps l1Z3DG equal to the sum of the DG cells written so far in its
        ' block.
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGYamb.Text)
        ' Recomputing from all eight subtotals means a change to any column shows up in l1Zbir3
        ' right away.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' The same AddPotez4 call as in the other Yamb handlers, with l1Z3DG as the changed
            ' subtotal.
            AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                    Return
                End If
            End If
            'kraj
        End If
        ' Exit Sub separates the successful write from the error handler.
        Exit Sub
L0:
        ' After the error message, the turn ends just as after a write, but the totals are left as
        ' they were.
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                End If
            End If
            'kraj
        End If
        ' Marking the cell "0" means an error still fills the DG cell instead of leaving it open.
        l1DGYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the second player's Yamb cell in the G column. No other cell has to be filled first,
    ''' and the score is added to l1Z3G and then to the third block and the grand total.
    ''' </summary>
    Private Sub l1GYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GYamb.Click
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Return
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Return
        End If
        If l1GYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Return
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Return
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Return
        End If
        ' Fewer than five picked dice trigger a Yes/No prompt rather than a refusal.
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then
            Dim msg As MsgBoxResult = MsgBox("Niste izabrali sve kockice! Upisati?", vbYesNo)
            If msg = vbNo Then Exit Sub
        End If
        ' ScoreYamb's result becomes the G cell's text unchanged.
        l1GYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GYamb, "Yamb")
        ' For example, a G subtotal of 0 and a score of 60 give 60.
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1GYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' Reaching 0 writes left ends the game through GameOver4 and skips the hand-over.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' The changed G subtotal is passed here, together with the third block's sum and the
            ' grand total.
            AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                    Return
                End If
            End If
            'kraj
        End If
        Exit Sub
' An error does not undo the move. BrPoteza still decreases and the turn still passes.
L0:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                End If
            End If
            'kraj
        End If
        ' The G cell ends as "0" after an error, so it counts as written.
        l1GYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the second player's Yamb cell in the R column. Its extra rule ties the write to the
    ''' throw count: it is allowed only right after the first throw, except for the very last write,
    ''' which is allowed after any throw but then scores 0.
    ''' </summary>
    Private Sub l1RYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1RYamb.Click
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Return
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", 48)
            Return
        End If
        If l1RYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Return
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Return
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Return
        End If
        ' The throw counter must read "1" while more than one write remains. For example, with
        ' lBacanje "2" and BrPoteza 5 the write is refused; with BrPoteza 1 it passes on to the
        ' scoring step.
        If Not lBacanje.Text = "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", vbInformation)
            Return
        End If
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then
            Dim msg As MsgBoxResult = MsgBox("Niste izabrali sve kockice! Upisati?", vbYesNo)
            If msg = vbNo Then Exit Sub
        End If
        l1RYamb.Text = mDetermine1.ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' On the last write, a throw count other than "1" overrides the dice. For example,
        ' lBacanje "3" with BrPoteza 1 stores "0" no matter what ScoreYamb returned.
        If BrPoteza = 1 And Not lBacanje.Text = "1" Then l1RYamb.Text = "0"
        SetColor(l1RYamb, "Yamb")
        ' The subtotal is increased with the value after any forced zero, so a forced zero adds
        ' nothing.
        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' This decrement comes after the rule above has used BrPoteza, so both the throw check and
        ' the forced zero see the count from before this write.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' The changed R subtotal and the third block's sum and grand total go to AddPotez4.
            AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                    Return
                End If
            End If
            'kraj
        End If
        Exit Sub
' Errors still use up the move, with no recomputation of the R subtotal or the totals.
L0:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                End If
            End If
            'kraj
        End If
        ' As in the other handlers, an error leaves the R cell at "0" unless the game ended.
        l1RYamb.Text = "0"
    End Sub


    ''' <summary>
    ''' Writes the second player's Max cell in the D column as the plain sum of the five dice. Once
    ''' the Min and 1 cells of that column are also filled, it derives the column's second-block
    ''' subtotal l1Z2D.
    ''' </summary>
    Private Sub l1DMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DMax.Click
        On Error GoTo L0
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Return
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", 48)
            Return
        End If
        If l1DMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Return
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Return
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Return
        End If
        ' This cell opens only once l1D6 holds a value.
        If l1D6.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Return
        End If
        ' Unlike the Yamb cells, Max needs all five dice picked and offers no way to write anyway.
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then
            MsgBox("Morate da izaberete 5 kockica!", vbInformation)
            Exit Sub
        End If

        ' Every Tag must hold a numeric die value. For example, dice 6, 6, 5, 6 and 5 give 28.
        l1DMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DMax, "Max")
        ' The subtotal is computed only when Min and the 1 cell are also filled. Otherwise l1Z2D
        ' keeps its earlier text, and the block sum below reads that.
        If Not l1DMax.Text = "" And Not l1DMin.Text = "" And Not l1D1.Text = "" Then
            ' A Min at or above Max gives a subtotal of 0, so the difference never goes negative.
            If CInt(l1DMin.Text) >= CInt(l1DMax.Text) Then
                l1Z2D.Text = "0"
            ElseIf l1D1.Text = "0" Then
                l1Z2D.Text = "0"
            Else
                ' The subtotal is the spread between Max and Min, multiplied by the value in the 1
                ' cell. For example, Max 28, Min 8 and a 1 cell of 3 give 20 × 3 = 60.
                l1Z2D.Text = (CInt(l1DMax.Text) - CInt(l1DMin.Text)) * CInt(l1D1.Text)
                ' The bonus threshold includes 60 itself, so 60 becomes 90 while 59 stays 59.
                If CInt(l1Z2D.Text) >= 60 Then
                    l1Z2D.Text = CInt(l1Z2D.Text) + 30
                End If
            End If
        End If
        ' The second block's sum is rebuilt from its eight column subtotals. It fails into L0 if
        ' any of them is empty.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' Unlike the Yamb handlers, this call passes True and the new l1Z2D text, along with
            ' the second block's labels.
            AddPotez4(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                ' The same two-writes-left check as in the Yamb handlers, which can keep the
                ' second player on move.
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                    Return
                End If
            End If
            'kraj
        End If
        ' This stops a successful write from running the error handler.
        Exit Sub
L0:
        ' Errors here include a non-numeric Tag in the dice sum or an empty subtotal. The move is
        ' still used up.
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' l1Z2D.Text is passed as it stood when the error occurred, which may be an earlier
            ' value.
            AddPotez4(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)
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
            'izraziti uslov gde je ostalo najavljeno polje
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", vbInformation)
                End If
            End If
            'kraj
        End If
        ' The Max cell becomes "0" after an error, which also keeps l1D6's order check from
        ' mattering for this cell again.
        l1DMax.Text = "0"
    End Sub


End Class
