' Handles clicks on three score-sheet cells of a two-player dice game form, each of which writes
' the current dice into its cell. Every handler first checks whose turn it is from which of pct1
' or pct2 is visible. It then refuses the click according to the shared Upisano, Najava and
' Dirigovano flags. If the click is accepted, it scores the dice held in the Tags of l1 to l5,
' refreshes the column, section and grand totals, and decrements the shared BrPoteza counter. When
' that counter reaches zero GameOver4 is called and the handler leaves at once; otherwise the move
' goes to AddPotez4, the dice and counters are cleared, and the picture visibility is swapped to
' pass the turn. Each err_handler repeats this commit path, so a failed score still uses up the
' move, and last writes "0" into the clicked cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDRKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDRKare.Click
        On Error GoTo err_handler
        ' This handler and lDRYamb act only while pct1 is visible and pass the turn to pct2, while
        ' l1D1 does the reverse.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation) : Exit Sub
        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' While Dirigovano is set, only the cell whose text is "D" may be written; any other cell
        ' in this group is refused.
        If Dirigovano = True And lDRKare.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' Rezultat keeps its default of zero unless the question below is asked, and zero is not
        ' MsgBoxResult.No, so with dice chosen the handler goes on without prompting.
        Dim Rezultat As MsgBoxResult
        ' The player is asked to confirm only when all five Tags are empty, i.e. no die has been
        ' chosen.
        If (l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "") Then Rezultat = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If Rezultat = MsgBoxResult.No Then Exit Sub
        ' The ScoreKare result is stored as the cell's text, which the CInt calls below read back
        ' as a number.
        lDRKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        ' The column sum is adjusted by adding the new score to its running total, e.g. lZ3SN 45
        ' plus a score of 24 gives 69.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lDRKare.Text)
        ' The section sum is rebuilt from all eight column sums rather than adjusted, so it stays
        ' right whichever column changed.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts writes left in the game; on the last one the game ends before the sound,
        ' AddPotez4 call and board reset can run.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        ' AddPotez4 gets the form, the clicked cell and the three total labels just updated; the
        ' remaining arguments differ from those that l1D1 passes.
        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' Both counters are zeroed and both cBacaj buttons re-enabled so the next turn starts
        ' fresh.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Clearing Dirigovano frees the next turn from the directed-cell rule, and Upisano set
        ' below makes any further click in this turn show the already-written message.
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRKare.ForeColor = Color.Yellow
        SetColor(lDRKare, "Kare")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        ' Swapping the two pictures hands the turn to the pct2 side, which is what the turn check
        ' at the top of each handler reads.
        pct1.Visible = False
        pct2.Visible = True

        ' Dice Tags, texts and images are cleared so the next scoring click cannot reuse these
        ' dice.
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

' Any runtime error above, such as CInt on non-numeric text, lands here; the move still counts,
' the turn still passes and the same reset runs, and by VB rules an error raised inside this
' handler goes on to the caller.
err_handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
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
        lDRKare.ForeColor = Color.Yellow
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

        ' The cell gets "0" last, after AddPotez4 has already been called, so a failed score
        ' leaves a zero in the sheet.
        lDRKare.Text = "0"
    End Sub
    Private Sub lDRYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDRYamb.Click
        On Error GoTo err_handler
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation) : Exit Sub
        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True And lDRYamb.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        Dim Rezultat As MsgBoxResult
        ' Unlike lDRKare, the prompt appears when any one of the five Tags is empty, not only when
        ' all of them are.
        If (l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "") Then Rezultat = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If Rezultat = MsgBoxResult.No Then Exit Sub
        lDRYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lDRYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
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
        lDRYamb.ForeColor = Color.Yellow
        SetColor(lDRYamb, "Yamb")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = "" : l3.Text = ""
        l3.Tag = "" : l4.Text = ""
        l4.Tag = "" : l5.Text = ""
        l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        Exit Sub

err_handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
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
        lDRYamb.ForeColor = Color.Yellow
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = ""
        l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' As in lDRKare, the zero is written after the move has been recorded.
        lDRYamb.Text = "0"
    End Sub
    Private Sub l1D1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D1.Click
        On Error GoTo err_handler
        ' l1D1 acts only while pct2 is visible and hands the turn to pct1 when done.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell is refused while a directed cell is pending.
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        Dim Rezultat As MsgBoxResult
        If (l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "") Then Rezultat = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If Rezultat = MsgBoxResult.No Then Exit Sub

        ' Vrednost is the face this cell counts; each of the five checks adds it once per die
        ' whose Tag equals it, e.g. Tags 1, 3, 1, 1, 6 give 0+1+1+1 = 3.
        Dim Vrednost As String = "1"
        With l1D1
            ' Non-empty text means the cell was already filled; the check comes before the reset
            ' to "0" so a filled cell is never overwritten.
            If (.Text <> "") Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l2.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l3.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l4.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            If l5.Tag = Vrednost Then .Text = CInt(.Text) + CInt(Vrednost)
            SetColor(l1D1, "1")
        End With

        ' The column sum is rebuilt from scratch over l1D1 to l1D6, skipping empty cells, e.g.
        ' l1D1 = 3 and l1D4 = 12 with the rest empty gives 15.
        l1ZD.Text = "0"
        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
        ' The section sum comes from the eight column sums and the grand total from the three
        ' sections, both recomputed in full.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Compared with the lDR handlers, the two flags are reversed and l1Z2D, l1Zbir2 and the
        ' current l1Z2D text are passed as well.
        AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, True, False, l1Z2D, l1Zbir2, l1Z2D.Text, True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' With two writes left, if CheckDirigovana returns True the pictures are swapped back so
        ' the pct2 side moves again, and the message tells the player they still have a field
        ' announced.
        If (BrPoteza = 2) AndAlso (CheckDirigovana()) Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        Exit Sub

err_handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, True, False, l1Z2D, l1Zbir2, l1Z2D.Text, True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = "" : lBacanje.Text = "0"
        lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If (BrPoteza = 2) AndAlso (CheckDirigovana()) Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        ' As in the other handlers, "0" is written into the cell only after the move has been
        ' recorded.
        l1D1.Text = "0"
    End Sub
End Class
