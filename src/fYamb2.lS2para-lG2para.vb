' Four click handlers let the player whose turn it is (pct1 visible) write a score into one of
' four labels, computed by ScoreDvaPara from the five dice tags. Each handler follows the same
' chain: guard checks, then score and colour the label, add it to its column subtotal, rebuild
' lZbir3 from eight subtotals and lZBIR from three section totals, and spend one move from
' BrPoteza. When BrPoteza reaches zero, GameOver2 receives the fresh totals. Otherwise the turn
' closes and passes over by swapping pct1 and pct2. The shared flags Upisano, Najava and SlNajava,
' and the counter BrPoteza, tie these handlers to the rest of the form.
Partial Class fYamb2
    Inherits System.Windows.Forms.Form

    '[ Event Handler ]
    Private Sub lS2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS2para.Click

        ' Any runtime error, such as CInt on a non-numeric subtotal or a failure inside
        ' ScoreDvaPara, jumps to Err_Handler, which still spends the move and ends the turn.
        On Error GoTo Err_Handler

        ' A hidden pct1 marks the other side's turn, so the click is refused with a warning.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano stays True after a write until other code clears it, so only one field can be
        ' filled per turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Empty text is what marks a field as free; any existing text means it was already
        ' written.
        If lS2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While either announcement flag, Najava or SlNajava, is set, this field cannot be chosen.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim mb As MsgBoxResult
        ' The prompt appears only when no die has a Tag set, and And evaluates every operand. When
        ' no prompt is shown, mb keeps its default value, so the next line exits only on an
        ' explicit No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then mb = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If mb = MsgBoxResult.No Then Exit Sub

        ' The score is stored as label text and read back with CInt below, so it has to be
        ' numeric.
        lS2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lS2para, "2para")

        ' Example: with lZ3S at "12" and a score of "18", the subtotal becomes 30. lZbir3 is then
        ' summed again from all eight column subtotals, and lZBIR from the three section totals,
        ' rather than adjusted by the difference.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lS2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The totals are updated before the move count, so GameOver2 receives the final lZBIR when
        ' this is the last move.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            ' Closing the turn: play the sound, log the move via AddPotez2, reset the throw
            ' counter to 0, re-enable cBacaj, lock further writes with Upisano, clear the dice
            ' state with OcistiSvaPolja, and hand over by hiding pct1 and showing pct2.
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

' This path repeats the normal ending without touching any subtotal, so a failed write adds
' nothing to the totals.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' Forcing "0" marks the field as filled, so the non-empty check stops it from being
            ' chosen again.
            lS2para.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' This handler follows lS2para_Click, but its score goes to the lZ3GD subtotal, and the field
    ''' opens only once lGDMin holds text.
    ''' </summary>
    Private Sub lGD2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD2para.Click

        On Error GoTo Err_Handler

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGD2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' An empty lGDMin blocks this field until lGDMin itself has been written.
        If lGDMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim mb As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then mb = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If mb = MsgBoxResult.No Then Exit Sub

        lGD2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lGD2para, "2para")

        ' Only lZ3GD grows here, and the same eight-term lZbir3 sum follows, so each column is
        ' counted once.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGD2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 receives lZ3GD as the subtotal label, which ties the logged move to this
            ' column.
            AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' As in the first handler, the field becomes "0" only when moves remain; after
            ' GameOver2 it keeps whatever text it had.
            lGD2para.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' This handler has the same flow again, with lDGTriling as the prerequisite field and lZ3DG as
    ''' the subtotal.
    ''' </summary>
    Private Sub lDG2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG2para.Click

        On Error GoTo Err_Handler

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDG2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The field stays closed until lDGTriling has text.
        If lDGTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim mb As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then mb = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If mb = MsgBoxResult.No Then Exit Sub

        lDG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lDG2para, "2para")

        ' The score is added to lZ3DG, and then both higher totals are recomputed in full.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDG2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' Passing lZ3DG keeps the logged move consistent with the subtotal just changed.
            AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' A failed write still consumes this field as a zero entry.
            lDG2para.Text = "0"
        End If

    End Sub

    ''' <summary>
    ''' This last handler repeats the pattern, with lGTriling gating it and lZ3G as the subtotal.
    ''' </summary>
    Private Sub lG2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG2para.Click

        On Error GoTo Err_Handler

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lG2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' An empty lGTriling means this field is not yet available.
        If lGTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim mb As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then mb = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If mb = MsgBoxResult.No Then Exit Sub

        lG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lG2para, "2para")

        ' The score is added to lZ3G, which is one of the eight terms summed into lZbir3 on the
        ' next line.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lG2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez2 receives lZ3G together with both total labels, with the same fixed
            ' trailing arguments as the other handlers.
            AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If

        Exit Sub

Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            ' In the error path this label is set only when moves remain; if the count reached
            ' zero, GameOver2 runs instead and the label is left unchanged.
            lG2para.Text = "0"
        End If

    End Sub

End Class
