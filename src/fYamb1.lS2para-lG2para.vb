' Handles clicks on four score-field labels, each feeding a different column subtotal (lZ3S,
' lZ3GD, lZ3DG, lZ3G), and writes ScoreDvaPara's result for the tagged dice l1–l5 into the clicked
' label. Every handler first refuses if a write already happened, the field is filled, or Najava
' or SlNajava is set; three of them also wait until a prerequisite label has text. It then scores,
' recolors, adds the score into the column subtotal, rebuilds lZbir3 and lZBIR, and counts down
' BrPoteza. The form state Upisano, BrPoteza, lBacanje and cBacaj is shared and reset the same way
' after every write. On a runtime error the move is still consumed and the field gets "0".
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lS2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lS2para.Click
        ' Any runtime error below, such as CInt on a non-numeric label text, jumps to Greska,
        ' which still ends the move.
        On Error GoTo Greska
        ' None of these handlers clears Upisano, so after one write every further click here is
        ' refused.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lS2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' msg keeps its default value 0 when at least one die is tagged, which is not
        ' MsgBoxResult.No, so the check below lets the write go ahead; only answering No to the
        ' prompt cancels.
        Dim msg As MsgBoxResult
        ' And does not short-circuit, so all five Tag values are compared.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        lS2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lS2para, "2para")
        ' The subtotal must change before lZbir3 is recomputed, because lZbir3 reads it; e.g. lZ3S
        ' "12" plus a field score of 20 gives 32, and lZbir3 then sums all eight column subtotals.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lS2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' lZBIR depends on the fresh lZbir3, so this line must follow the one above.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' On the last move GameOver gets the final total and the handler returns before the sound,
        ' AddPotez1 and the reset of lBacanje, cBacaj and Upisano.
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez1 receives the clicked label plus the three labels just changed (lZ3S, lZbir3,
        ' lZBIR), along with fixed arguments.
        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Setting lBacanje to 0 and enabling cBacaj allows a new throw, while Upisano = True
        ' blocks another write in the meantime.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' The error path consumes the move like the normal path but leaves lZ3S, lZbir3 and lZBIR
' unchanged. It writes "0" into the field last, after OcistiSvaPolja, so the field counts as
' filled. If BrPoteza reaches 0 here, the field keeps whatever text it had.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lS2para.Text = "0"
    End Sub

    Private Sub lGD2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD2para.Click
        On Error GoTo Greska
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGD2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Unlike lS2para, this field can be chosen only once lGDMin has text.
        If lGDMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        lGD2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGD2para, "2para")
        ' Same ordering as in lS2para_Click: lZ3GD changes first, so lZbir3 and then lZBIR include
        ' the new score.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGD2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Same error path as in lS2para_Click, with lZ3GD as the untouched subtotal and lGD2para set to
' "0" at the end.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lGD2para.Text = "0"
    End Sub

    Private Sub lDG2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDG2para.Click
        On Error GoTo Greska
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lDG2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' lDG2para is refused while lDGTriling is empty.
        If lDGTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        lDG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDG2para, "2para")
        ' lZ3DG is updated before lZbir3 and lZBIR are rebuilt from it.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDG2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' On error the move is used up and lDG2para becomes "0", but lZ3DG and the totals are not updated.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lDG2para.Text = "0"
    End Sub

    Private Sub lG2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG2para.Click
        On Error GoTo Greska
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lG2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' lG2para is refused while lGTriling is empty.
        If lGTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        lG2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lG2para, "2para")
        ' lZ3G is updated before lZbir3 and lZBIR are rebuilt from it.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lG2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' If this was the last move, the game ends here and the turn state is not reset.
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' On error the move is used up and lG2para becomes "0", but lZ3G and the totals are not updated.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lG2para.Text = "0"
    End Sub

End Class
