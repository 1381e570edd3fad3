' Handles clicks on four score fields of a five-dice game form: the two-pairs field and three
' three-of-a-kind fields. Each handler follows the same path. It checks whether a write is
' allowed, scores the dice from the Tag values of l1 to l5, and adds the score to its column
' subtotal. It then recomputes the third-section total and the grand total, and uses up one move
' through BrPoteza. The handlers share the form state Upisano, Najava, SlNajava, BrPoteza and
' lBacanje. Upisano blocks a second write until it is cleared elsewhere, and BrPoteza reaching
' zero ends the game through GameOver.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the two-pairs score into the R column. Any runtime error, such as CInt on non-numeric
    ''' label text, jumps to eH, which still spends the move.
    ''' </summary>
    Private Sub lR2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR2para.Click
    On Error GoTo eH

        ' Only one field may be filled per turn; a successful write sets Upisano to True below.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not lR2para.Text = "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub

        End If
        ' Both announcement flags block this field, so it can be filled only when no announcement
        ' is active.
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Unlike the triling handlers, this field takes a value only when the throw counter reads
        ' exactly "1".
        If Not lBacanje.Text = "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' deter stays at its default of zero unless the prompt runs, so the No check below passes
        ' whenever at least one die has a Tag.
        Dim deter As MsgBoxResult
        ' An empty Tag on all five dice means no die is selected; the player may still confirm and
        ' write whatever the scorer returns for empty input.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            deter = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If deter = MsgBoxResult.No Then Exit Sub

        lR2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lR2para, "2para")
        ' The column subtotal is kept as label text. For example, a subtotal of "12" plus a score
        ' of "20" becomes 32.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lR2para.Text)
        ' The section total is rebuilt from all eight column subtotals rather than adjusted, so it
        ' stays consistent with whichever column changed.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' The move is spent before the check. When the last free field is written, BrPoteza goes
        ' from 1 to 0, and the sound, AddPotez1 and the turn reset are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resetting the throw counter and re-enabling the throw button starts the next turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        Exit Sub
' The error path repeats the normal ending, so a failed score still consumes the move and ends the
' turn.
eH:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        ' After the cleanup, the field is set to "0" so it counts as filled and the field-filled
        ' check rejects later clicks. This does not happen when the error path ends the game
        ' first.
        lR2para.Text = "0"

    End Sub

    ''' <summary>
    ''' Writes a three-of-a-kind score into the D column, with the same flow as the two-pairs
    ''' handler.
    ''' </summary>
    Private Sub lDTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDTriling.Click
    On Error GoTo eH

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not lDTriling.Text = "" Then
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
        ' Ordering rule: in this column the triling field opens only after the two-pairs field
        ' lD2para holds a value.
        If lD2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim deter As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            deter = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If deter = MsgBoxResult.No Then Exit Sub

        lDTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDTriling, "Triling")
        ' Only lZ3D changes here; lZbir3 and lZBIR are then recomputed from their parts.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        Exit Sub
' As in the two-pairs handler, an error still spends the move and leaves the field as "0" unless
' the game ends first.
eH:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()
        lDTriling.Text = "0"

    End Sub

    ''' <summary>
    ''' Writes a three-of-a-kind score into the S column. There is no throw-count or ordering check,
    ''' so any turn can use it once the announcement checks pass.
    ''' </summary>
    Private Sub lSTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSTriling.Click
    On Error GoTo eH

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not lSTriling.Text = "" Then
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
        Dim deter As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            deter = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If deter = MsgBoxResult.No Then Exit Sub

        lSTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSTriling, "Triling")
        ' The S column subtotal absorbs the score before the section and grand totals are rebuilt.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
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
        Exit Sub
eH:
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
        lSTriling.Text = "0"

    End Sub

    ''' <summary>
    ''' Writes a three-of-a-kind score into the GD column, gated by that column's two-pairs field.
    ''' </summary>
    Private Sub lGDTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGDTriling.Click
    On Error GoTo eH

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not lGDTriling.Text = "" Then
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
        ' Ordering rule: the field stays closed until lGD2para has been written.
        If lGD2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim deter As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            deter = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If deter = MsgBoxResult.No Then Exit Sub

        lGDTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDTriling, "Triling")
        ' The GD column subtotal feeds the same eight-term section sum used by every handler here.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDTriling.Text)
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
eH:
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
        ' Marks the field as used with zero after a failed score, matching the other handlers'
        ' error paths.
        lGDTriling.Text = "0"

    End Sub

End Class
