' Handles clicks on four score fields of the first player's grid: lRKenta, lDFul, lSFul and
' lGDFul. Each handler follows the same path: it runs a chain of guards, scores the selected dice
' with ScoreKenta or ScoreFul, and colours the field with SetColor. It then adds the score to that
' field's column subtotal (an lZ3* label) and rebuilds lZbir3 and the grand total lZBIR. Next it
' uses up one move from BrPoteza; when that reaches zero, GameOver2 runs and the handler ends.
' Otherwise it logs the move with AddPotez2, resets the roll state and hands the turn to pct2. The
' handlers share the form fields Upisano, Najava, SlNajava and BrPoteza.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the lRKenta field; unlike the Ful handlers, it is accepted only right after the first
    ''' throw.
    ''' </summary>
    Private Sub lRKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRKenta.Click

        ' Stays at its default of 0 unless the incomplete-dice prompt is shown, so the No check
        ' below only fires when the player actually answered No.
        Dim res As MsgBoxResult
        ' Any runtime error, such as CInt on a label that holds non-numeric text, jumps to gr,
        ' which still consumes the move.
        On Error GoTo gr
        ' pct1 being visible marks this player's turn; the guards run in order, and the first one
        ' that fails shows its message and leaves the grid untouched.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano allows one entry per turn and stays True after a successful entry.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lRKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' lBacanje.Text holds the current throw number, so only "1" passes; after the second throw
        ' this field can no longer be filled.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub


        ' An empty Tag on any of l1 to l5 means that die was not selected; the player may still
        ' confirm and write the score.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            res = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If
        ' 7 is the value of MsgBoxResult.No.
        If res = 7 Then Exit Sub
        ' Unlike ScoreFul, ScoreKenta also receives the throw number.
        lRKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lRKenta, "Kenta")
        ' Adds the new score to the column subtotal; for example, an lZ3R of 40 plus a score of 45
        ' gives 85.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRKenta.Text)
        ' Rebuilds the section total from all eight column subtotals instead of adding
        ' incrementally, so it always matches the labels.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' When the last move is used up, GameOver2 runs and the handler exits before the sound,
        ' the move log and the turn handover.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' Resets the throw counter and re-enables throwing so the next player starts fresh.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Hiding pct1 makes the first guard reject further clicks on this grid until pct1 is shown
        ' again.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' The error path repeats the move bookkeeping and the turn handover, so a failed scoring still
' costs a move and passes the turn.
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        ' Marks the field as filled with zero, so the "field is filled" guard blocks it
        ' afterwards.
        lRKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores the lDFul field, which may be filled only after lDKenta has been filled.
    ''' </summary>
    Private Sub lDFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDFul.Click

        Dim res As MsgBoxResult
        On Error GoTo gr
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lDFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' An empty lDKenta means the field is out of order.
        If lDKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            res = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If
        If res = 7 Then Exit Sub
        ' The Ful score depends only on the dice tags, not on the throw number.
        lDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDFul, "Ful")
        ' Adds the score into the lZ3D column subtotal, which AddPotez2 also receives.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' The same fallback as in lRKenta_Click: the move is spent, the turn passes, and the field ends at
' "0".
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        lDFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores the lSFul field; it has no field-order or throw-number restriction, so it may be
    ''' filled at any point during the turn.
    ''' </summary>
    Private Sub lSFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSFul.Click

        Dim res As MsgBoxResult
        On Error GoTo gr
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lSFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub


        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            res = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If
        If res = 7 Then Exit Sub
        lSFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSFul, "Ful")
        ' Adds the score into the lZ3S column subtotal.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        ' Zero is written only after the handover, and only when the game did not end on this
        ' move.
        lSFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores the lGDFul field, which requires lGDKenta to be filled first.
    ''' </summary>
    Private Sub lGDFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDFul.Click

        Dim res As MsgBoxResult
        On Error GoTo gr
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lGDFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' An empty lGDKenta means this field is not yet in turn.
        If lGDKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub


        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            res = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)

        End If
        If res = 7 Then Exit Sub
        lGDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDFul, "Ful")
        ' Adds the score into the lZ3GD column subtotal before the section and grand totals are
        ' rebuilt.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True
        ' Leaves the field marked as filled with zero, so it cannot be chosen again.
        lGDFul.Text = "0"
    End Sub

End Class
