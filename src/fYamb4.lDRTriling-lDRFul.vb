' Handles clicks on three score cells in a directed column for the player whose turn is shown by
' pct1 being visible. A cell is written only when the shared Dirigovano flag is set and that
' cell's text is "D". Each handler runs the same steps: guard checks, an optional confirmation, a
' Score call on the Tag values of l1 through l5, an update of the totals lZ3SN, lZbir3 and lZBIR,
' and a decrement of the shared move counter BrPoteza. When BrPoteza reaches zero, GameOver4 ends
' the game; otherwise AddPotez4 records the move, the form state is cleared and the turn passes by
' swapping pct1 and pct2. Any runtime error jumps to an izlaz block that still uses up the move
' and passes the turn.
Imports System.Drawing.Color

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in a fixed order, so the first one that fails picks the message: the other
    ''' player's turn, already written this turn, a field announced, nothing directed, or another
    ''' field directed. Each one exits before any state changes.
    ''' </summary>
    Private Sub lDRTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDRTriling.Click

        ' When no prompt is shown, odg keeps its default value, which is not MsgBoxResult.No, so
        ' the check below lets the write go ahead.
        Dim odg As MsgBoxResult

        ' From here on, any runtime error jumps to izlaz, for example CInt on a label whose text
        ' is not numeric.
        On Error GoTo izlaz

        ' A successful write hides pct1, so a second click in the same turn is refused here.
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

        ' Dirigovano is already known to be True here. The cell text "D" is what marks this cell
        ' as the directed one.
        If Dirigovano = True And lDRTriling.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Uses And, so the prompt appears only when all five Tags are empty. The other two
        ' handlers ask when any one Tag is empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If odg = MsgBoxResult.No Then Exit Sub


        ' The score replaces the "D" marker, so this cell fails the check above from now on and
        ' cannot be written again.
        lDRTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)


        ' Adds the score to the column total. For example, lZ3SN "12" plus a score of "30" gives
        ' 42, which is stored back as text.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lDRTriling.Text)


        ' Recomputes the section total from all eight column cells instead of adding only the new
        ' score, so every one of those labels must hold numeric text.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)


        ' The grand total is the sum of the three section totals. For example, 150 + 80 + 210
        ' gives 440.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Every write uses one move from the counter that all cells share.
        BrPoteza = BrPoteza - 1


        ' On the last move the game ends here, and the clearing steps below and the hand-over of
        ' the turn are skipped.
        If BrPoteza = 0 Then

            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub

        End If


        sndPlay("upis.wav")

        ' Runs only after the totals are updated. All three handlers and their error paths pass
        ' the same arguments.
        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)


        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Clearing the direction means the next turn must direct a field again before any of these
        ' cells can be written.
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRTriling.ForeColor = Yellow

        ' Only the success path calls SetColor. The error path sets ForeColor and nothing else.
        SetColor(lDRTriling, "Triling")

        ' Upisano blocks any further write until it is cleared elsewhere.
        Upisano = True
        OcistiSvaPolja()


        bVecSeMenja = True

        ' Swapping pct1 and pct2 passes the turn. The first guard in every handler depends on
        ' this.
        pct1.Visible = False
        pct2.Visible = True

        ' Clears the Tag, text and image of l1 through l5 and resets lBacanje to "0", so the next
        ' player starts with nothing selected.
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

izlaz:

        ' Shows the error, then still uses up the move and passes the turn, so the same player
        ' cannot retry. Work done before the error stays in effect.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1


        If BrPoteza = 0 Then

            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRTriling.ForeColor = Yellow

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

        ' Setting this last leaves the cell at "0" however far the write got. This also removes
        ' the "D" marker.
        lDRTriling.Text = "0"

    End Sub

    ''' <summary>
    ''' Follows the same flow as the Triling handler. The differences are the confirmation
    ''' condition, the extra lBacanje.Text argument and the cell names.
    ''' </summary>
    Private Sub lDRKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDRKenta.Click

        ' Here On Error comes before the Dim. The order has no effect, because the declaration
        ' cannot fail.
        On Error GoTo izlaz

        Dim odg As MsgBoxResult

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

        If Dirigovano = True And lDRKenta.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Uses Or, so the prompt appears as soon as any one of the five Tags is empty. Answering
        ' Yes writes the score anyway.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            odg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If odg = MsgBoxResult.No Then Exit Sub


        ' ScoreKenta also gets lBacanje.Text, which the other score calls do not. It has to be
        ' read here, before lBacanje is reset to "0" further down.
        lDRKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)


        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lDRKenta.Text)


        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)


        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        BrPoteza = BrPoteza - 1


        ' As in the other handlers, the last move ends the game without passing the turn.
        If BrPoteza = 0 Then

            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)


        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRKenta.ForeColor = Yellow

        ' The colour is applied only when the write succeeded.
        SetColor(lDRKenta, "Kenta")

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

' The error path mirrors the success path but skips SetColor and ends by zeroing the cell.
izlaz:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1


        If BrPoteza = 0 Then

            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)

            Exit Sub

        End If


        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRKenta.ForeColor = Yellow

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


        ' The Kenta cell is left at "0", so it counts as used and no longer shows "D".
        lDRKenta.Text = "0"

    End Sub


    ''' <summary>
    ''' Matches the Kenta handler, except that it calls ScoreFul with the five Tags only and writes
    ''' to lDRFul.
    ''' </summary>
    Private Sub lDRFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDRFul.Click

        On Error GoTo izlaz

        Dim odg As MsgBoxResult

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

        If Dirigovano = True And lDRFul.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Asks for confirmation when any Tag is empty. Answering No leaves every total and flag
        ' unchanged.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            odg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If odg = MsgBoxResult.No Then Exit Sub


        ' Only the five Tag values are passed. lBacanje.Text is not used for this cell.
        lDRFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)


        ' The column total grows by the Ful score. For example, 40 plus 35 gives 75.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lDRFul.Text)


        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)


        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        BrPoteza = BrPoteza - 1


        If BrPoteza = 0 Then

            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)


        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRFul.ForeColor = Yellow

        ' SetColor gets the cell and the name "Ful", as the other handlers pass their own cell and
        ' name.
        SetColor(lDRFul, "Ful")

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

' Reached from any failing step above. It still decrements BrPoteza and may end the game.
izlaz:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1


        If BrPoteza = 0 Then

            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)

            Exit Sub

        End If


        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRFul.ForeColor = Yellow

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

        ' Leaves lDRFul at "0" after an error, which marks it as used with no points added by this
        ' line.
        lDRFul.Text = "0"
    End Sub


End Class
