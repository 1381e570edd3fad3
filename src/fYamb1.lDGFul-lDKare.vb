' Click handlers for four scoring cells, all following one sequence. Each refuses the click when
' Upisano is set, when the cell already has text, when Najava or SlNajava is set, or when the
' cell's own ordering rule fails. It may ask for confirmation, then scores the dice Tags with
' ScoreFul or ScoreKare, colours the cell, and adds the score to one column total before
' rebuilding lZbir3 and lZBIR. After that it decrements the shared BrPoteza and either ends the
' game or records the move and resets the turn state.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lDGFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGFul.Click
        Dim Result As MsgBoxResult
        ' Any runtime error below, including CInt failing on a non-numeric label, jumps to Err.
        On Error GoTo Err
        ' Each entry made by these handlers sets Upisano at its end, so a second cell cannot be
        ' written until Upisano is cleared again.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If lDGFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        ' Ordering rule for this cell: it is refused while lDGKare is still empty.
        If lDGKare.Text = "" Then
            MsgBox("Polje nije na redu!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If


        ' Or does not short-circuit, so all five Tags are read, and the prompt appears when any of
        ' them is empty. When no prompt is shown, Result keeps its default value, which is not No,
        ' so the entry goes ahead.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then Result = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.No Then
            Exit Sub
        End If


        lDGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGFul, "Ful")
        ' Worked example: with lZ3DG at "40" and a Ful score of "30", the sum is 70, and implicit
        ' conversion stores "70" back as text.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGFul.Text)
        ' lZbir3 is rebuilt from all eight column totals rather than incremented, so it stays
        ' consistent whichever column changed.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the entries left. At 0, the final total and the player's name go to
        ' GameOver, and the per-turn reset below is skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Assigning 0 stores "0" through implicit conversion. cBacaj is re-enabled so the next
        ' throw can start.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Nothing done before the failing line is undone, so the cell, the column total or the sums may
' already hold new values. The move is still consumed exactly as on the success path.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        'SINHRONIZOVANO
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The cell is set last, after AddPotez1 and OcistiSvaPolja have run, so it reads "0"
        ' afterwards. When the game ends above, this line is not reached and the cell keeps
        ' whatever it held.
        lDGFul.Text = "0"
    End Sub

    Private Sub lGFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGFul.Click
        Dim Result As MsgBoxResult
        On Error GoTo Err
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If lGFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        ' Ordering rule: lGFul is accepted only once lGKare holds text.
        If lGKare.Text = "" Then
            MsgBox("Polje nije na redu!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If


        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then Result = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.No Then
            Exit Sub
        End If

        lGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGFul, "Ful")
        ' Only lZ3G changes for this cell. lZbir3 and lZBIR are then recomputed from their parts.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' The same recovery as the other handlers: the error is reported, then the move is consumed
' anyway.
Err:
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + _
            MsgBoxStyle.OkOnly, MsgBoxStyle))
        'SINHRONIZOVANO
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Reached only when BrPoteza did not hit 0, so the cell is left as "0" for the rest of the
        ' game.
        lGFul.Text = "0"
    End Sub

    Private Sub lRFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRFul.Click
        Dim Result As MsgBoxResult
        On Error GoTo Err
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If lRFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        ' lRFul has no neighbour-cell rule. Instead it is accepted only when lBacanje reads
        ' exactly "1", so "0", "2" or an empty label are all refused.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then Result = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If Result = MsgBoxResult.No Then
            Exit Sub
        End If

        lRFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lRFul, "Ful")
        ' The score goes into lZ3R, which is one of the eight terms summed into lZbir3 on the next
        ' line.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' On failure the move is still consumed, using the same counter, sound, AddPotez1 call and reset
' as a normal entry.
Err:
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + _
            MsgBoxStyle.OkOnly, MsgBoxStyle))
        'SINHRONIZOVANO
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The cell is written as "0" only after the turn reset, and only when the game did not
        ' end.
        lRFul.Text = "0"
    End Sub

    Private Sub lDKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDKare.Click
        Dim Result As MsgBoxResult
        On Error GoTo Err

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", CType(MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If lDKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        ' lDKare waits for lDFul to hold text, mirroring how the Ful cells here wait on their Kare
        ' neighbours.
        If lDFul.Text = "" Then
            MsgBox("Polje nije na redu!", CType(MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBoxStyle))
            Exit Sub
        End If

        ' And is used here, so the prompt appears only when all five Tags are empty. This differs
        ' from the Ful handlers, which prompt when any single Tag is empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Result = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)

        If Result = MsgBoxResult.No Then Exit Sub

        ' The result of ScoreKare is stored through CStr. The next line reads it back with CInt,
        ' so a non-numeric result would jump to Err after the cell was already written.
        lDKare.Text = CStr(ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag))
        SetColor(lDKare, "Kare")
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' This shares the move counter with every other entry handler, so each successful or
        ' failed entry brings GameOver one step closer.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

Err:
        MsgBox(Err.Description, CType(MsgBoxStyle.Critical + _
            MsgBoxStyle.OkOnly, MsgBoxStyle))
        'SINHRONIZOVANO
        BrPoteza -= 1

        If BrPoteza = 0 Then
            mMain.GameOver(CInt(lZBIR.Text), CStr(lPlayer.Text))
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' As in the other handlers, this runs after the move is recorded and is skipped when the
        ' game has just ended.
        lDKare.Text = "0"
    End Sub

End Class
