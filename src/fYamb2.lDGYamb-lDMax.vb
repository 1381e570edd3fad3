' Handles clicks on four score cells of a two-player Yamb form: the Yamb row in the DG, G and R
' columns, and the Max row in the D column. Each handler runs the same sequence. It checks that it
' is player one's turn and that the cell is free, then writes a score into the cell. It then
' updates the column total, the section total and the grand total, and decrements the shared move
' counter BrPoteza. When moves remain, it ends the turn by resetting the throw state, clearing the
' dice and handing the turn to player two. The shared flags Upisano, Najava and SlNajava gate
' every write.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the Yamb score for the current dice into the DG column and adds it to that column's
    ''' third-section total.
    ''' </summary>
    Private Sub lDGYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGYamb.Click
        On Error GoTo Greska

        ' pct1 being visible marks player one's turn; these handlers only ever write for that
        ' player and hide it at the end.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set True after a write, so only one cell per turn can be filled.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDGYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While an announcement (Najava or SlNajava) is active, this unannounced cell cannot be
        ' written.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' msg keeps its default value when all five dice are chosen, so only an explicit No answer
        ' cancels the write.
        Dim msg As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            msg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The five dice values live in the Tag of l1..l5, and an empty Tag means that die was not
        ' chosen.
        lDGYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGYamb, "Yamb")
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGYamb.Text)
        ' The third-section sum is rebuilt from all eight column totals rather than incremented,
        ' and the grand total then adds the three section sums.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the writes left in the game. Reaching zero ends the game and exits
        ' before the sound, AddPotez2 and the turn hand-off.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        ' Resets the throw counter and re-enables the throw button so player two starts a fresh
        ' turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
' Any runtime error, such as CInt on non-numeric text, reports the message and still completes the
' turn. The cell is then left as "0" so it counts as filled.
Greska:
        MsgBox(Err.Description, 16)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lDGYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the DG Yamb handler, but the score is added to the G column total lZ3G.
    ''' </summary>
    Private Sub lGYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGYamb.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lGYamb.Text <> "" Then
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

        Dim msg As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            msg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        lGYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGYamb, "Yamb")
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
Greska:
        MsgBox(Err.Description, 16)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lGYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the other Yamb handlers, writing into the R column total lZ3R, with an extra
    ''' throw-count restriction.
    ''' </summary>
    Private Sub lRYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRYamb.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lRYamb.Text <> "" Then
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

        ' lBacanje holds the number of throws made this turn; this cell accepts a write only when
        ' exactly one throw has been made.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim msg As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            msg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        lRYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lRYamb, "Yamb")
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
Greska:
        MsgBox(Err.Description, 16)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lRYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the sum of the five dice into the D column Max cell, then recomputes the D column's
    ''' second-section result from Max, Min and lD1.
    ''' </summary>
    Private Sub lDMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDMax.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If lDMax.Text <> "" Then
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

        ' The D column Max cell becomes available only after lD6 has a value.
        If lD6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Unlike the Yamb cells, a missing die here blocks the write outright instead of asking
        ' for confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' For example, dice 6, 6, 5, 5 and 4 give 26.
        lDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lDMax, "Max")

        ' The section result is computed only once Max, Min and lD1 are all filled; otherwise lZ2D
        ' keeps its current text. It is 0 when Min is not below Max or lD1 is "0". Otherwise it is
        ' (Max − Min) × lD1 plus a 30 bonus at 60 or more. For example, Max 28, Min 8 and lD1 3
        ' give 20 × 3 = 60, which becomes 90.
        If lDMax.Text <> "" And lDMin.Text <> "" And lD1.Text <> "" Then
            If CInt(lDMin.Text) >= CInt(lDMax.Text) Then
                lZ2D.Text = "0"
            Else
                If lD1.Text = "0" Then
                    lZ2D.Text = "0"
                Else
                    lZ2D.Text = ((CInt(lDMax.Text) - CInt(lDMin.Text)) * CInt(lD1.Text))
                    If CInt(lZ2D.Text) >= 60 Then
                        lZ2D.Text = CInt(lZ2D.Text) + 30
                    End If
                End If
            End If
        End If

        ' The second-section sum is rebuilt from its eight column totals before the grand total is
        ' recomputed.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' Unlike the Yamb handlers, which pass False and "0", this call passes True along with the
        ' freshly computed lZ2D text.
        AddPotez2(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
Greska:
        MsgBox(Err.Description, 16)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ2D, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2D.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        ' On the error path, the Max cell is marked "0" after the turn has already been handed
        ' over.
        lDMax.Text = "0"
    End Sub

End Class
