' Handles clicks on four score cells of the fYamb1 form: lDGYamb, lGYamb and lRYamb take a
' ScoreYamb value, while lDMax takes the sum of the five dice. Every handler runs the same
' sequence. It checks the Upisano, Najava and SlNajava flags and whether the cell is empty, writes
' the value, and recomputes the column subtotal, the section total and lZBIR. It then decrements
' BrPoteza, and either calls GameOver or records the move with AddPotez1 and resets the throw
' state. Upisano is set after each completed write, so any later click is refused until other code
' clears it.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ScoreYamb result into lDGYamb and adds it to the lZ3DG subtotal.
    ''' </summary>
    Private Sub lDGYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGYamb.Click
        Dim p As MsgBoxResult
        ' Any runtime error, such as CInt on non-numeric text, jumps to Err, which still completes
        ' the turn.
        On Error GoTo Err
        ' The guards run in order and stop at the first match: a write already made this turn, an
        ' occupied cell, then either Najava flag.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not lDGYamb.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        Else
            ' The prompt appears only if at least one die Tag is blank. When all five are set, p
            ' keeps its default value, which is not No, so the write goes ahead.
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then p = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If p = MsgBoxResult.No Then Exit Sub
        lDGYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGYamb, "Yamb")
        ' The running subtotal is the previous lZ3DG value plus this cell. Both must hold numeric
        ' text, otherwise the Err path runs.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGYamb.Text)
        ' The section total is rebuilt from all eight column subtotals, not adjusted
        ' incrementally.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' The grand total is the sum of the three section totals, so it is current before GameOver
        ' can read it.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' When the last move is used, GameOver receives the final total, and the sound, AddPotez1
        ' and reset steps are skipped.
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The Yamb cells pass "0" where lDMax passes its computed lZ2D text.
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Setting Upisano blocks every handler in this form until it is cleared elsewhere.
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' After showing the error, the turn is closed exactly as on success, so the move counter still
' advances.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Forcing 0 makes the cell non-empty, so the "occupied" guard rejects later clicks on it.
        lDGYamb.Text = 0

    End Sub

    ''' <summary>
    ''' Same flow as lDGYamb, but the value goes into the lZ3G subtotal.
    ''' </summary>
    Private Sub lGYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGYamb.Click
        Dim p As MsgBoxResult
        On Error GoTo Err
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not lGYamb.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then p = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If p = MsgBoxResult.No Then Exit Sub

        lGYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGYamb, "Yamb")
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lGYamb.Text = 0

    End Sub

    ''' <summary>
    ''' Same flow as the other Yamb cells, with one extra guard that limits when this cell accepts a
    ''' value.
    ''' </summary>
    Private Sub lRYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRYamb.Click
        Dim p As MsgBoxResult
        On Error GoTo Err
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not lRYamb.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Not lBacanje.Text = "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then p = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If p = MsgBoxResult.No Then Exit Sub

        lRYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lRYamb, "Yamb")
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lRYamb.Text = 0
    End Sub

    ''' <summary>
    ''' Writes the sum of the five dice into lDMax, then recomputes lZ2D from lDMax, lDMin and lD1.
    ''' </summary>
    Private Sub lDMax_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDMax.Click
        On Error GoTo Err
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Not lDMax.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lD6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' For example, dice 6, 6, 5, 5, 4 give 26.
        lDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lDMax, "Max")
        ' lZ2D is computed only when lDMin and lD1 are filled as well; otherwise it keeps its
        ' previous text.
        If lDMax.Text <> "" And lDMin.Text <> "" And lD1.Text <> "" Then
            ' A minimum equal to or above the maximum, for example Min 26 and Max 26, scores 0.
            If CInt(lDMin.Text) >= CInt(lDMax.Text) Then
                lZ2D.Text = "0"
            Else
                If lD1.Text = "0" Then
                    lZ2D.Text = "0"
                Else
                    ' For example, Max 26, Min 10 and lD1 3 give (26 − 10) × 3 = 48.
                    lZ2D.Text = (CInt(lDMax.Text) - CInt(lDMin.Text)) * CInt(lD1.Text)
                    ' Results of 60 or more get 30 added. With lD1 4, the product 64 becomes 94,
                    ' while 48 stays unchanged.
                    If CInt(lZ2D.Text) >= 60 Then
                        lZ2D.Text = CInt(lZ2D.Text) + 30
                    End If
                End If

            End If
        End If
        ' Section two is rebuilt from its eight column subtotals, mirroring the lZbir3 computation
        ' in the Yamb handlers.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Passes True and the current lZ2D text, where the Yamb handlers pass False and "0".
        AddPotez1(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' On error lDMax is set to 0, which marks the cell as filled.
        lDMax.Text = 0
    End Sub
End Class
