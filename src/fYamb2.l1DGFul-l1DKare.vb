' Click handlers that write a score into one of four empty cells, three scored by ScoreFul and one
' by ScoreKare, when pct2 is visible. Each handler runs the same path: a chain of guards rejects
' the click with a message, then the score is written, the cell's column total, l1Zbir3 and l1ZBIR
' are recomputed, and BrPoteza is decremented. When BrPoteza reaches zero, GameOver2 gets both
' totals and both names and the handler stops. Otherwise AddPotez2 records the move and control
' passes to the pct1 side by resetting lBacanje, enabling cBacaj, setting Upisano and swapping
' pct2 for pct1. Upisano, Najava, SlNajava, BrPoteza and the Tag values of l1 to l5 are shared
' form state set elsewhere.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards run in a fixed order and only the first failing one shows its message. The cell is
    ''' written only if it is empty, nothing is announced and l1DGKare already holds a value.
    ''' </summary>
    Private Sub l1DGFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DGFul.Click
        ' Any runtime error in the body jumps to Obradi, for example CInt on a total label whose
        ' text is not numeric. Obradi still finishes the turn, so a failed write uses up the move.
        On Error GoTo Obradi

        ' pct2 being hidden means the click came on the other side's turn, so it is refused.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1DGFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf l1DGKare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        Else
            Dim Poruka As MsgBoxResult
            ' Or makes the prompt appear if any one of the five Tags is empty. When no prompt is
            ' shown, Poruka keeps its default value 0, which is not MsgBoxResult.No, so the write
            ' goes ahead.
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then Poruka = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If Poruka = MsgBoxResult.No Then Exit Sub
            l1DGFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
            SetColor(l1DGFul, "Ful")
            ' Adds the new score to the running column total. For example, if l1Z3DG shows 40 and
            ' ScoreFul returns 35, it becomes 75; the Integer sum is converted back to text on
            ' assignment.
            l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGFul.Text)
            ' Recomputes the section sum from all eight column totals rather than adding the
            ' delta, so every one of those labels must hold numeric text.
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            ' The grand total is the sum of the three section sums, so it stays consistent with
            ' l1Zbir3 just computed.
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
            BrPoteza -= 1
            ' On the last move, GameOver2 runs before AddPotez2 and the turn handoff, so neither
            ' runs for the final write.
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            ' Resetting the roll counter to 0 matters because l1RFul_Click accepts a write only
            ' while lBacanje reads "1".
            lBacanje.Text = 0
            cBacaj.Enabled = True
            ' Setting Upisano makes any further click in these handlers stop at the second guard
            ' until other code clears it.
            Upisano = True
            OcistiSvaPolja()
            ' Hiding pct2 and showing pct1 makes the first guard refuse further clicks here.
            pct2.Visible = False
            pct1.Visible = True
        End If

        Exit Sub
' Error path: repeats the normal turn end, but the column total, l1Zbir3 and l1ZBIR are not
' recomputed here.
Obradi:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' "0" is written last, after AddPotez2 has run, and only when BrPoteza did not reach zero.
        l1DGFul.Text = "0"
    End Sub

    Private Sub l1GFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GFul.Click
        On Error GoTo Obradi

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1GFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf l1Gkare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        Else
            Dim Poruka As MsgBoxResult
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then Poruka = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If Poruka = MsgBoxResult.No Then Exit Sub
            l1GFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
            SetColor(l1GFul, "Ful")
            l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1GFul.Text)
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If

        Exit Sub
Obradi:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1GFul.Text = "0"
    End Sub

    Private Sub l1RFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RFul.Click
        On Error GoTo Obradi

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1RFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
        Else
            Dim Poruka As MsgBoxResult
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then Poruka = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            If Poruka = MsgBoxResult.No Then Exit Sub
            l1RFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
            SetColor(l1RFul, "Ful")
            ' The score goes into the l1Z3R column total, and l1Z3R is also passed to AddPotez2
            ' below.
            l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RFul.Text)
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If

        Exit Sub
Obradi:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1RFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Kare counterpart of the Ful handlers. It requires l1DFul to be filled, scores with ScoreKare
    ''' and accumulates into l1Z3D.
    ''' </summary>
    Private Sub l1DKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DKare.Click
        On Error GoTo Obradi

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf l1DKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf l1DFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        Else
            Dim Poruka As MsgBoxResult
            ' Unlike the Ful handlers, And makes the prompt appear only when all five Tags are
            ' empty. A partial selection is written without asking.
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Poruka = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If Poruka = MsgBoxResult.No Then Exit Sub
            l1DKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
            SetColor(l1DKare, "Kare")
            ' Same accumulation as the Ful cells. For example, l1Z3D 12 plus a Kare score of 0
            ' leaves l1Z3D at 12 while still consuming a move.
            l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1DKare.Text)
            l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If

        Exit Sub
Obradi:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, the cell reads "0" after an error, so the "Polje je
        ' popunjeno!" guard blocks a second write to it.
        l1DKare.Text = "0"
    End Sub

End Class
