' Handles clicks on the Max and Min cells of one column: after a chain of guard checks, it writes
' the sum of the five selected dice tags into the clicked cell. Once Max, Min and lN1 all hold
' values, it recomputes lZ2N, the lZbir2 column total and the grand total lZBIR. Both handlers
' then mark the cell with "D", set Dirigovano and lDirigovana, and decrement BrPoteza. They then
' either end the game through GameOver4, or record the move with AddPotez4 and hand the turn over
' by swapping pct1 and pct2 and clearing the dice labels l1 to l5. A runtime error jumps to a
' handler that repeats the turn-ending steps and then writes "0" into the clicked cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in a fixed order and each exits without changing state, except the
    ''' RightButton check, which clears that flag so exactly one click is swallowed.
    ''' </summary>
    Private Sub lNMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNMax.Click

        On Error GoTo handler

        ' pct1 being hidden means the turn belongs to the other side; the handoff at the end of
        ' this method hides it.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without Najava set, writing is accepted only while lBacanje shows "1"; with Najava set,
        ' only the cell named in lNajava may be written.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "Max" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lNMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' All five dice must carry a tag value; an empty Tag on any one of them stops the entry.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The score is the plain sum of the five tags, e.g. 6+6+5+5+4 gives 26.
        lNMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lNMax, "Max")

        ' lZ2N is recomputed only when Max, Min and lN1 are all filled, otherwise it keeps its
        ' current text. It is zero when Min is not below Max or lN1 is "0", else (Max - Min) times
        ' lN1, plus 30 once that product reaches 60. Example: Max 26, Min 9, lN1 4 gives 17*4 =
        ' 68, which becomes 98; Max 20, Min 20 gives 0.
        If lNMax.Text <> "" And lNMin.Text <> "" And lN1.Text <> "" Then
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            Else
                If lN1.Text = "0" Then
                    lZ2N.Text = "0"
                Else
                    lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                    If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
                End If
            End If
        End If

        ' The column total adds eight lZ2 cells and the grand total adds three subtotals; CInt
        ' fails on an empty or non-numeric cell, which sends control to the handler.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Marking the cell sets Dirigovano, so the Dirigovano guard then rejects a later click on
        ' either Max or Min in this pair of handlers.
        l1DRMax.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Max"
        l1DRMax.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        ' BrPoteza is decremented before the check, so the move that brings it to zero ends the
        ' game and skips AddPotez4 and the turn reset below.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        ' Receives the already updated lZ2N, lZbir2 and lZBIR, so the move is recorded with the
        ' new totals.
        AddPotez4(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Clearing Najava and setting Upisano resets the entry state; Upisano makes the guard at
        ' the top reject further clicks on these cells.
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        ' Swapping pct1 and pct2 passes the turn, which the pct1 guard at the top relies on.
        pct1.Visible = False
        pct2.Visible = True

        ' Emptying the dice tags means the five-dice guard blocks another write until tags are set
        ' again.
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
' Reached on a runtime error after On Error GoTo, including failures in the guards or sums. Shows
' the error text, then performs the same marking, counter, recording and turn handoff as the
' normal path, so the turn ends even when scoring failed. Only when BrPoteza stays above zero does
' it go on to write "0" into lNMax.
handler:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        l1DRMax.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Max"
        l1DRMax.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

        ' Replaces whatever sum may already have been written above with "0".
        lNMax.Text = "0"

    End Sub

    ''' <summary>
    ''' Mirrors lNMax_Click with lNMin, l1DRMin and "Min": same guards, same lZ2N rule and same turn
    ''' handoff, so a change to the scoring or reset in one handler needs the matching change in the
    ''' other.
    ''' </summary>
    Private Sub lNMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNMin.Click

        On Error GoTo handler

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "Min" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lNMin.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Example for the Min cell: tags 1,1,2,2,3 give 9; if Max already holds 26 and lN1 holds
        ' 4, lZ2N below becomes 98.
        lNMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lNMin, "Min")

        If lNMax.Text <> "" And lNMin.Text <> "" And lN1.Text <> "" Then
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            Else
                If lN1.Text = "0" Then
                    lZ2N.Text = "0"
                Else
                    lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                    If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
                End If
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        l1DRMin.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Min"
        l1DRMin.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        ' Same ordering as the Max handler: the last move calls GameOver4 with lZBIR, lPlayer,
        ' l1ZBIR and lPlayer2 instead of recording the move.
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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
' As in lNMax_Click, the handler ends the turn regardless and writes "0" into lNMin last, unless
' the game ended first.
handler:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        l1DRMin.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Min"
        l1DRMin.ForeColor = Color.Red

        FlashControl(Nothing)

        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        AddPotez4(Me, sender, lZ2N, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2N.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Najava = False
        lNajava.Text = "Nema"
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

        lNMin.Text = "0"

    End Sub

End Class
