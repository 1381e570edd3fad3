' Handlers for clicks on two cells of one column in a dice-scoring form; each handler writes the
' selected dice into its cell, updates the column and grand totals, and passes the turn. A click
' passes a series of guards in order (turn, already written, pending right-button flag,
' `Dirigovano`, `Najava` state, dice selection, cell already filled) before anything changes.
' After scoring, `Dirigovano` is set to True, so later clicks in either handler stop at that
' guard. `BrPoteza` counts down the remaining writes, and at zero `GameOver4` ends the game
' instead of handing the turn to the other player. Any runtime error jumps to a handler that still
' completes the turn the same way.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lN5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN5.Click
        Dim sPoljeBroj As String
        ' Errors from here on, including `CInt` on a non-numeric label text, go to
        ' `GreskaPravoDugme`, which finishes the move anyway.
        On Error GoTo GreskaPravoDugme

        ' A hidden `pct1` means the other side holds the turn, so this side may not write.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A set `RightButton` swallows exactly one click: the flag is cleared and nothing is
        ' written.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without `Najava`, writing is allowed only when `lBacanje` reads "1"; any other value is
        ' rejected here.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With `Najava` set, only the cell whose number matches `lNajava` ("5" here) may be
        ' written.
        If Najava = True And lNajava.Text <> "5" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' If no die carries a tag, the player must confirm before continuing; answering No leaves
        ' everything untouched, and answering Yes scores the cell as 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim xButton As MsgBoxResult
            xButton = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
            If xButton = MsgBoxResult.No Then Exit Sub
        End If

        sPoljeBroj = "5"

        With lN5
            ' A filled cell is never overwritten; only an empty text counts as free.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"
            ' Each die whose `Tag` equals "5" adds 5, so tags "5", "2", "5", "5", "1" give 15.
            If l1.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l2.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l3.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l4.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l5.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            SetColor(lN5, "5")
        End With

        ' The column sum is rebuilt from zero on every write, so the bonus below is never added
        ' twice; empty cells are skipped rather than counted.
        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)

        ' The bonus requires all six cells to be filled and their sum to be at least 60; for
        ' example, a sum of 62 becomes 92, while 59 stays 59.
        If (lN1.Text <> "") And (lN2.Text <> "") And (lN3.Text <> "") And (lN4.Text <> "") And (lN5.Text <> "") And (lN6.Text <> "") Then
            If CInt(lZN.Text) >= 60 Then
                lZN.Text = CInt(lZN.Text) + 30
            End If
        End If

        ' `lZbir1` adds the eight column totals, and `lZBIR` adds the three partial sums, so the
        ' grand total reflects this write at once.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' These lines record which cell was taken (`lDirigovana`) and mark it in red; the now-set
        ' `Dirigovano` blocks any further write in these handlers.
        l1DR5.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "5"
        l1DR5.ForeColor = System.Drawing.Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")

        ' On the last write, `GameOver4` receives both players' totals and names, and the sub
        ' exits before the turn handover below.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        ' `AddPotez4` receives the form, the clicked cell and the three total labels after they
        ' have been updated.
        AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counters and re-enables both throw buttons for the next player.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"

        ' `Upisano` blocks a second write in the same turn; swapping `pct1` and `pct2` passes the
        ' turn, so the guard on `pct1` rejects this side's clicks.
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True

        ' Clears every die's value, tag and image and disables both selection buttons, so no
        ' selection carries over into the next turn.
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
' Repeats the successful path's marking, countdown, logging and handover, so an error still uses
' up the write and passes the turn.
GreskaPravoDugme:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        l1DR5.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "5"
        l1DR5.ForeColor = System.Drawing.Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"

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
        ' Reached only when the turn continues, this line forces the cell to "0" regardless of
        ' what it held when the error occurred.
        lN5.Text = "0"
    End Sub

    ''' <summary>
    ''' Same sequence as the "5" handler, bound to cell "6": `lNajava` must read "6", only dice
    ''' tagged "6" score, and `l1DR6` is marked.
    ''' </summary>
    Private Sub lN6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN6.Click
        Dim sPoljeBroj As String
        On Error GoTo GreskaPravoDugme

        If pct1.Visible = False Then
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

        ' Without `Najava`, a write is accepted only when `lBacanje` reads "1".
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "6" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim xButton As MsgBoxResult
            xButton = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
            If xButton = MsgBoxResult.No Then Exit Sub
        End If

        sPoljeBroj = "6"

        With lN6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"
            ' For example, three dice tagged "6" score 18; dice with other tags add nothing.
            If l1.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l2.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l3.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l4.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            If l5.Tag = sPoljeBroj Then .Text = CInt(.Text) + CInt(sPoljeBroj)
            SetColor(lN6, "6")
        End With

        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)

        ' The bonus again needs all six cells filled and a sum of at least 60; 60 becomes 90.
        If (lN1.Text <> "") And (lN2.Text <> "") And (lN3.Text <> "") And (lN4.Text <> "") And (lN5.Text <> "") And (lN6.Text <> "") Then
            If CInt(lZN.Text) >= 60 Then
                lZN.Text = CInt(lZN.Text) + 30
            End If
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Sets `Dirigovano`, which makes the guard near the top of both handlers reject later
        ' clicks.
        l1DR6.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "6"
        l1DR6.ForeColor = System.Drawing.Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")

        ' When the countdown reaches zero, the game ends without passing the turn.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"

        ' Together with the `pct1`/`pct2` swap, this stops the same player from writing again
        ' until the state is reset elsewhere.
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
' On error the turn is still consumed and handed over; the cell itself is set to "0" at the end.
GreskaPravoDugme:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        l1DR6.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "6"
        l1DR6.ForeColor = System.Drawing.Color.Red
        Call FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"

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
        ' Overwrites whatever partial score was written before the error with "0".
        lN6.Text = "0"
    End Sub
End Class
