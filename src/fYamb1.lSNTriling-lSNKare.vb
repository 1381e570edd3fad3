' Handles clicks on four score fields of one column (lSNTriling, lSNKenta, lSNFul, lSNKare), with
' the same flow in each. Guard checks decide whether an entry is allowed, and a score function
' turns the five dice tags into the field's value. That value is added to lZ3SN, then lZbir3 and
' lZBIR are rebuilt from their subtotal labels. BrPoteza counts down toward GameOver. Otherwise
' the move is recorded through AddPotez1 and the turn state (lBacanje, SlNajava, Upisano, dice
' fields) is reset for the next throw. Form-level flags shared with the rest of the form control
' every guard.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lSNTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNTriling.Click
        On Error GoTo Err
        Dim Odg As MsgBoxResult
        ' Upisano is tested before RightButton, so while an entry already exists a flagged
        ' RightButton is left set rather than cleared.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        ' A click flagged by RightButton is consumed here without writing anything, and the flag
        ' is reset so the next click is handled normally.
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement, the column accepts an entry only while lBacanje shows "1". The
        ' filled-box check below runs in both cases.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSNTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' Odg is only assigned when the prompt is shown; otherwise it keeps its zero default,
        ' which is not No, so execution continues to scoring.
        If Odg = MsgBoxResult.No Then Exit Sub
        lSNTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSNTriling, "Triling")
        ' Labels hold numbers as text, so each is converted with CInt; e.g. lZ3SN "12" plus a
        ' score of "38" leaves "50". An empty or non-numeric label raises an error and jumps to
        ' Err.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSNTriling.Text)
        ' lZbir3 is rebuilt from all eight column subtotals rather than incremented, so it always
        ' reflects the updated lZ3SN.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move GameOver runs and the handler exits before the sound, AddPotez1 and the
        ' turn reset.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Setting lBacanje to 0 means an unannounced entry in this column is refused until
        ' lBacanje shows "1" again.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Any runtime error above lands here; the move is still counted and recorded as on the normal
' path, with the field forced to 0 at the end.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        ' This write comes after OcistiSvaPolja and is not added into lZ3SN; if BrPoteza reached
        ' zero above, the handler has already exited and the field is not written.
        lSNTriling.Text = 0
    End Sub

    ''' <summary>
    ''' Same guard order and bookkeeping as lSNTriling_Click, but with a different dice-selection
    ''' prompt and scoring call.
    ''' </summary>
    Private Sub lSNKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNKenta.Click
        On Error GoTo Err
        Dim Odg As MsgBoxResult
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSNKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Odg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If
        If Odg = MsgBoxResult.No Then Exit Sub
        ' Unlike the other three score calls, ScoreKenta also receives lBacanje.Text along with
        ' the five tags.
        lSNKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSNKenta, "Kenta")
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSNKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        lSNKenta.Text = 0
    End Sub

    ''' <summary>
    ''' Guards match lSNKenta_Click: the prompt fires when any of the five tags is empty.
    ''' </summary>
    Private Sub lSNFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNFul.Click
        On Error GoTo Err
        Dim Odg As MsgBoxResult
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSNFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            Odg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If Odg = MsgBoxResult.No Then Exit Sub
        lSNFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSNFul, "Ful")
        ' The returned score must be numeric text, since CInt converts it here before it is added
        ' to the column subtotal.
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSNFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        lSNFul.Text = 0
    End Sub

    ''' <summary>
    ''' Guards match lSNTriling_Click: the prompt fires only when no die is selected at all.
    ''' </summary>
    Private Sub lSNKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNKare.Click
        On Error GoTo Err
        Dim Odg As MsgBoxResult
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSNKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Odg = MsgBoxResult.No Then Exit Sub
        ' ScoreKare receives only the five tags; its result is written to the field before any
        ' total is updated, so a conversion error below still leaves it shown until Err overwrites
        ' it with 0.
        lSNKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSNKare, "Kare")
        lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lSNKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:
        ' As in the other handlers, an error shows its description, uses up the move and finishes
        ' the turn instead of letting the player retry the field.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez1(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        lSNKare.Text = 0
    End Sub

End Class
