' Handles clicks on four scoring cells in one player's third-section columns: pair-of-pairs, two
' triple cells that each need their column's pair cell filled first, and one triple cell with no
' order check. Each handler runs the same guards, scores the dice whose Tag is set, adds the score
' to that column's subtotal, and then recomputes the section total and grand total. The handler
' then uses up one of the moves counted in BrPoteza. On the last move it calls GameOver2.
' Otherwise it records the move, resets the throw counter and gives the turn to the other player
' by swapping the pct1 and pct2 indicators.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the pair-of-pairs score into l1R2para. This cell also requires that exactly one throw
    ''' has been made.
    ''' </summary>
    Private Sub l1R2para_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles l1R2para.Click
        On Error GoTo greska
        ' pct2 being visible marks this player's turn; every successful entry hides it and shows
        ' pct1 instead.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set True at the end of every entry, which allows only one entry per turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1R2para.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Either announcement flag blocks entry here, so a turn with an announcement cannot write
        ' into this cell.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' lBacanje holds the throw count as text and is reset to 0 after each entry, so this cell
        ' only accepts a score taken after exactly one throw.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", _
            MsgBoxStyle.Information)
            Exit Sub
        End If
        ' msg keeps its default value 0 unless the prompt is shown, and 0 is not No. So the entry
        ' is cancelled only when no die is selected and the player answers No.
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And _
        l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The score comes from the five dice Tags, and an untagged die passes as an empty string.
        l1R2para.Text = ScoreDvaPara(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), _
        CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1R2para, "2para")
        ' For example, a subtotal of "12" plus a score of "8" gives "20". CInt raises an error on
        ' non-numeric text, which sends control to greska.
        l1Z3R.Text = CStr(CInt(l1Z3R.Text) + CInt(l1R2para.Text))
        ' The section total is rebuilt from all eight column subtotals rather than incremented, so
        ' it stays consistent whichever column changed.
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + _
        CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + _
        CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        ' The grand total is the sum of the three section totals, e.g. 60 + 45 + 20 = 125.
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + _
        CInt(l1Zbir3.Text))
        ' BrPoteza counts the entries left. When it reaches 0, GameOver2 receives the other
        ' player's total lZBIR and this player's l1ZBIR, and returning here skips the turn
        ' handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The move is recorded with the changed column subtotal and the two totals that were just
        ' updated.
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, _
        False, True, Nothing, Nothing, "0", False)
        ' Resetting the counter and enabling the throw button prepares the next turn; Upisano then
        ' blocks further entries.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
' A runtime error still ends the turn just like a normal entry. It then writes "0" into the cell
' so the not-empty check blocks it later. The subtotal labels are not touched here, so the zero
' adds nothing to any total.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, _
            CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, _
        Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        l1R2para.Text = "0"
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes a triple score into l1DTriling. The cell only opens once l1D2para in the same column
    ''' is filled.
    ''' </summary>
    Private Sub l1DTriling_Click(ByVal sender As Object, _
    ByVal e As System.EventArgs) Handles l1DTriling.Click
        On Error GoTo greska
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1DTriling.Text <> "" Then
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
        ' This enforces column order: the pair cell above must hold a value before this triple can
        ' be entered.
        If l1D2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msg As MsgBoxResult
        ' As in the other handlers, the confirmation appears only when no die Tag is set, and only
        ' a No answer stops the entry.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And _
        l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        l1DTriling.Text = ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), _
        CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1DTriling, "Triling")
        ' The score goes to the l1Z3D subtotal. The same label is then passed to AddPotez2 below.
        l1Z3D.Text = CStr(CInt(l1Z3D.Text) + CInt(l1DTriling.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + _
        CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + _
        CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) _
        + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        ' The final move ends the game before the sound, record and handover steps run.
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, _
        False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
' On error the turn ends as after a normal entry, and the cell is forced to "0" without updating
' l1Z3D.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, _
        Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        l1DTriling.Text = "0"
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes a triple score into l1STriling. Unlike its neighbours, it has no throw-count or
    ''' column-order check, so only the shared guards apply.
    ''' </summary>
    Private Sub l1STriling_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles l1STriling.Click
        On Error GoTo greska
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1STriling.Text <> "" Then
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
        ' msg stays at its default value unless every die Tag is empty. In that case the player
        ' must confirm to continue.
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And _
        l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        l1STriling.Text = ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), _
        CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1STriling, "Triling")
        ' The score goes to the l1Z3S subtotal, which is also the label passed to AddPotez2 below.
        l1Z3S.Text = CStr(CInt(l1Z3S.Text) + CInt(l1STriling.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + _
        CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + _
        CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + _
        CInt(l1Zbir3.Text))
        BrPoteza -= 1
        ' When no moves remain, both totals go to GameOver2 and the handover is skipped.
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, _
        False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
' The error path consumes the move and hands over the turn, leaving "0" in l1STriling with totals
' unchanged.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, _
        Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        l1STriling.Text = "0"
        Exit Sub

    End Sub

    ''' <summary>
    ''' Writes a triple score into l1GDTriling. It requires l1GD2para in the same column to be
    ''' filled first.
    ''' </summary>
    Private Sub l1GDTriling_Click(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles l1GDTriling.Click
        On Error GoTo greska
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1GDTriling.Text <> "" Then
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
        ' This order rule matches l1DTriling but checks l1GD2para as the cell that must come
        ' first.
        If l1GD2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And _
        l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
            "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If
        ' The triple score is computed from the same five die Tags as in the other handlers.
        l1GDTriling.Text = ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), _
        CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1GDTriling, "Triling")
        ' The score goes to the l1Z3GD subtotal; the section and grand totals are then rebuilt
        ' from their parts.
        l1Z3GD.Text = CStr(CInt(l1Z3GD.Text) + CInt(l1GDTriling.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + _
        CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + _
        CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + _
        CInt(l1Zbir3.Text))
        BrPoteza -= 1
        ' When the last remaining move is used, GameOver2 runs and this handler returns without
        ' handing over the turn.
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, _
        False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
' Any error hands the turn to the other player as usual, and l1GDTriling is set to "0" so it
' counts as filled.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, _
        Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        l1GDTriling.Text = "0"
        Exit Sub

    End Sub

End Class
