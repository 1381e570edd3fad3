Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Records the sum of the five chosen dice in this column's maximum cell, then scores the
    ''' column if its minimum and ones cells are also filled. A valid entry uses up the turn's one
    ''' write and one move. Any runtime error jumps to L0, which also uses up a move and leaves "0"
    ''' in this cell.
    ''' </summary>
    Private Sub lSMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSMax.Click
        ' Every CInt below throws on text that is not a number. That includes an empty score
        ' label, so all of them land at L0.
        On Error GoTo L0
        ' KOMENTAR : Ako vec imamo upis
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' KOMENTAR : Proveravamo da li je polje vec popunjeno
        If lSMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Provera da li je polje najavljeno
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Both announcement flags block this cell, so a plain entry is only possible when nothing
        ' is announced.
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Da li su sve kockice bacene
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Kupimo bodove
        lSMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' KOMENTAR : Naravno menjamo boje
        SetColor(lSMax, "Max")

        ' KOMENTAR : Da vidimo da li smo upisali prvi red
        If lSMax.Text <> "" And lSMin.Text <> "" And lS1.Text <> "" Then
            ' KOMENTAR : Sada vidimo da li je moguce da se upise prvi red
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                ' KOMENTAR : Ako je minimum veci ili jednak maximumu upisujemo nulu
                lZ2S.Text = "0"
            Else
                ' Ones of zero score the column as zero whatever the spread, skipping the
                ' multiplication and the bonus.
                If lS1.Text = "0" Then
                    lZ2S.Text = "0"
                Else
                    ' The score is (max - min) * ones. For example, 28 max, 9 min and 3 ones give
                    ' 19 * 3 = 57, which is under 60, so there is no bonus.
                    lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                    ' A result of 60 or more gets 30 added. For example, 30 max, 8 min and 4 ones
                    ' give 22 * 4 = 88, which becomes 118.
                    If CInt(lZ2S.Text) >= 60 Then
                        lZ2S.Text = CInt(lZ2S.Text) + 30
                    End If

                End If
            End If
        End If

        ' KOMENTAR : Sada cemo da izracunamo zbir
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + _
        CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) _
        + CInt(lZ2N.Text)

        ' KOMENTAR : Sada gde upisujemo bodove
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' KOMENTAR : Sada smanjujemo broj poteza
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            ' On the last move the handler stops here. The sound, AddPotez1 and the resets of
            ' lBacanje, cBacaj and Upisano below do not run.
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' While this stays True, the first check refuses every further click, so only one cell can
        ' be written per throw.
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()

        Exit Sub
' Reached on any runtime error after the write began. The move is still counted and the turn still
' advances, so a failed entry is not retried.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' If the error came before the move count above, this is the only decrement. If it came
        ' after, for example inside sndPlay or AddPotez1, the count drops a second time.
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()
        ' Set last so the cell counts as filled. The "Polje je popunjeno" check then refuses it,
        ' and the "0" matches what the score row sees.
        lSMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lSMax_Click for the GD column. The maximum can be entered before the minimum;
    ''' the column score waits until max, min and ones are all present.
    ''' </summary>
    Private Sub lGDMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGDMax.Click
        On Error GoTo L0
        ' KOMENTAR : Ako vec imamo upis
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' KOMENTAR : Proveravamo da li je polje vec popunjeno
        If lGDMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Provera da li je polje najavljeno
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Da li su sve kockice bacene
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Kupimo bodove
        lGDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' KOMENTAR : Naravno menjamo boje
        SetColor(lGDMax, "Max")

        ' KOMENTAR : Da vidimo da li smo upisali prvi red
        If lGDMax.Text <> "" And lGDMin.Text <> "" And lGD1.Text <> "" Then
            ' KOMENTAR : Sada vidimo da li je moguce da se upise prvi red
            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                ' KOMENTAR : Ako je minimum veci ili jednak maximumu upisujemo nulu
                lZ2GD.Text = "0"
            Else
                If lGD1.Text = "0" Then
                    lZ2GD.Text = "0"
                Else
                    ' With 25 max, 10 min and 4 ones this gives 15 * 4 = 60, which reaches the
                    ' threshold and becomes 90.
                    lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)
                    If CInt(lZ2GD.Text) >= 60 Then
                        lZ2GD.Text = CInt(lZ2GD.Text) + 30
                    End If

                End If
            End If
        End If

        ' KOMENTAR : Sada cemo da izracunamo zbir
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        ' KOMENTAR : Sada gde upisujemo bodove
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' KOMENTAR : Sada smanjujemo broj poteza
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()
        ' Marks the cell as filled after a failed entry, as in the other maximum handlers.
        lGDMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lSMax_Click for the DG column. It also refuses the click until lDG6 holds a
    ''' value, so this cell is available only after that one is written.
    ''' </summary>
    Private Sub lDGMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGMax.Click
        On Error GoTo L0
        ' KOMENTAR : Ako vec imamo upis
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' KOMENTAR : Proveravamo da li je polje vec popunjeno
        If lDGMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Provera da li je polje najavljeno
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Provera da li je polje na redu
        If lDG6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Da li su sve kockice bacene
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Kupimo bodove
        lDGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' KOMENTAR : Naravno menjamo boje
        SetColor(lDGMax, "Max")

        ' KOMENTAR : Da vidimo da li smo upisali prvi red
        If lDGMax.Text <> "" And lDGMin.Text <> "" And lDG1.Text <> "" Then
            ' KOMENTAR : Sada vidimo da li je moguce da se upise prvi red
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                ' KOMENTAR : Ako je minimum veci ili jednak maximumu upisujemo nulu
                lZ2DG.Text = "0"
            Else
                ' Zero ones give a column score of zero even when max is well above min.
                If lDG1.Text = "0" Then
                    lZ2DG.Text = "0"
                Else
                    lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
                    If CInt(lZ2DG.Text) >= 60 Then
                        lZ2DG.Text = CInt(lZ2DG.Text) + 30
                    End If

                End If
            End If
        End If

        ' KOMENTAR : Sada cemo da izracunamo zbir
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        ' KOMENTAR : Sada gde upisujemo bodove
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' KOMENTAR : Sada smanjujemo broj poteza
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            ' As in the other handlers, the last move ends the game before the turn is handed on.
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()
        ' A failed entry still fills this cell with "0".
        lDGMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lSMax_Click for the G column. It refuses the click until lGMin holds a value,
    ''' so here the minimum has to be written before the maximum.
    ''' </summary>
    Private Sub lGMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGMax.Click
        On Error GoTo L0
        ' KOMENTAR : Ako vec imamo upis
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' KOMENTAR : Proveravamo da li je polje vec popunjeno
        If lGMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Provera da li je polje najavljeno
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Provera da li je polje na redu
        If lGMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Da li su sve kockice bacene
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' KOMENTAR : Kupimo bodove
        lGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' KOMENTAR : Naravno menjamo boje
        SetColor(lGMax, "Max")

        ' KOMENTAR : Da vidimo da li smo upisali prvi red
        If lGMax.Text <> "" And lGMin.Text <> "" And lG1.Text <> "" Then
            ' KOMENTAR : Sada vidimo da li je moguce da se upise prvi red
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                ' KOMENTAR : Ako je minimum veci ili jednak maximumu upisujemo nulu
                lZ2G.Text = "0"
            Else
                If lG1.Text = "0" Then
                    lZ2G.Text = "0"
                Else
                    ' For example, 27 max, 12 min and 2 ones give 15 * 2 = 30, so there is no
                    ' bonus.
                    lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
                    If CInt(lZ2G.Text) >= 60 Then
                        lZ2G.Text = CInt(lZ2G.Text) + 30
                    End If

                End If
            End If
        End If

        ' KOMENTAR : Sada cemo da izracunamo zbir
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        ' KOMENTAR : Sada gde upisujemo bodove
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' KOMENTAR : Sada smanjujemo broj poteza
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            ' The game ends on the move that brings BrPoteza to zero; the count is never checked
            ' for going below zero.
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()

        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        ' KOMENTAR : Da vidimo da li je gotova igra...
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        ' KOMENTAR : Pustimo Zvuk
        sndPlay("upis.wav")

        ' KOMENTAR : Idemo sledeci potez
        AddPotez1(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)

        ' KOMENTAR : Iskorisceno bacanje
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' KOMENTAR : Brisemo boje
        OcistiSvaPolja()
        ' A failed entry still fills this cell with "0".
        lGMax.Text = "0"
    End Sub

End Class
