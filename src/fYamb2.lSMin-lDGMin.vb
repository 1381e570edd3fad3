' Three click handlers each write the sum of five picked values (the Tag of l1 to l5) into one Min
' field and finish the current player's entry. After a field is filled, each handler recomputes
' that column's score from its Max, Min and "1" fields and refreshes the lZbir2 and lZBIR totals.
' It then decrements BrPoteza and either calls GameOver2 or passes the turn by swapping pct1 and
' pct2. The handlers share the form state Upisano, Najava, SlNajava, BrPoteza and the pct1/pct2
' visibility, which marks whose turn it is. Under On Error, a failure still completes the turn.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lSMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSMin.Click
        ' Any runtime error, including CInt failing on an empty or non-numeric label, jumps to
        ' Err. That path still ends the turn and then stores "0" in the field.
        On Error GoTo Err
        ' The guards run in this order and each one exits before any state changes. The turn check
        ' comes first, then the one-entry-per-turn flag, then an already filled field, then either
        ' announcement flag.
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lSMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This check must run before the sum, because CInt on an empty Tag would raise and send
        ' control into the Err path.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        lSMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lSMin, "Min")

        ' The score is computed only once all three fields of the column hold text. Otherwise lZ2S
        ' keeps its current value. Example: Max 28, Min 9 and lS1 4 give (28-9)*4 = 76, which
        ' reaches 60 and becomes 106. Min 30 against Max 28 gives 0.
        If Not lSMax.Text = "" And Not lSMin.Text = "" And Not lS1.Text = "" Then
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
            Else
                If lS1.Text = "0" Then
                    lZ2S.Text = "0"
                Else
                    lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                    If CInt(lZ2S.Text) >= 60 Then lZ2S.Text = CInt(lZ2S.Text) + 30
                End If
            End If
        End If
        ' lZbir2 is the sum of eight column score labels. If any of them is empty, CInt raises
        ' here and control goes to Err.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' When BrPoteza reaches zero, GameOver2 gets this player's total and name along with
        ' l1ZBIR and lPlayer2. The turn-handover steps below are skipped.
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano stays True after an entry, so the guard above rejects a second entry until other
        ' code clears it.
        Upisano = True
        OcistiSvaPolja()
        ' pct1 is hidden and pct2 is shown, which makes the turn check at the top of every handler
        ' in this class fail for this player.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the normal turn ending, so a failed entry still uses up one move.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' "0" is written after the handover, so the filled-field guard blocks this field from then
        ' on.
        lSMin.Text = "0"
    End Sub

    Private Sub lGDMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDMin.Click
        On Error GoTo Err
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lGDMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        lGDMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lGDMin, "Min")

        ' This step matches the lSMin handler, applied to the GD column. Its score goes to lZ2GD
        ' with the same zero cases and the same +30 once the product reaches 60.
        If Not lGDMax.Text = "" And Not lGDMin.Text = "" And Not lGD1.Text = "" Then
            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                lZ2GD.Text = "0"
            Else
                If lGD1.Text = "0" Then
                    lZ2GD.Text = "0"
                Else
                    lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)
                    If CInt(lZ2GD.Text) >= 60 Then lZ2GD.Text = CInt(lZ2GD.Text) + 30
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez2 receives the form, the clicked label, this column's score label and both
        ' totals, plus lZ2GD's new text.
        AddPotez2(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' As in the other handlers, a failed entry leaves lGDMin as "0" so it cannot be chosen
        ' again.
        lGDMin.Text = "0"
    End Sub

    Private Sub lDGMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGMin.Click
        On Error GoTo Err
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lDGMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' lDGMin has one extra precondition. lDG2para must already hold text before this field can
        ' be filled.
        If lDG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub
        lDGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        SetColor(lDGMin, "Min")

        ' Example: lDGMax 25, lDGMin 12 and lDG1 3 give 39, which is under 60, so no bonus is
        ' added. An lDG1 of "0" forces 0.
        If Not lDGMax.Text = "" And Not lDGMin.Text = "" And Not lDG1.Text = "" Then
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                lZ2DG.Text = "0"
            Else
                If lDG1.Text = "0" Then
                    lZ2DG.Text = "0"
                Else
                    lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
                    If CInt(lZ2DG.Text) >= 60 Then lZ2DG.Text = CInt(lZ2DG.Text) + 30
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' As in the normal path, BrPoteza is decremented here and the game may end before lDGMin
        ' is set to "0".
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lDGMin.Text = "0"
    End Sub

End Class
