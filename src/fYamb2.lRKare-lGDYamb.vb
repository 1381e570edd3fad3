' Handles player one's clicks on four score cells of a two-player Yamb sheet: lRKare, lDYamb,
' lSYamb and lGDYamb. Each handler runs the same sequence: it checks the turn and the cell, scores
' the dice tags with ScoreKare or ScoreYamb, and adds the result to that cell's column subtotal.
' It then rebuilds lZbir3 and the grand total lZBIR, counts down BrPoteza and hands the turn to
' player two by swapping pct1 for pct2. The shared flags Upisano, Najava and SlNajava and the
' throw counter lBacanje decide whether a write is allowed at all. An error while scoring still
' ends the turn and leaves the cell at "0".
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lRKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRKare.Click
        ' tekst starts at 0, which is not MsgBoxResult.No (7), so when no prompt is shown the
        ' check after the dice test lets the write go ahead.
        Dim tekst As MsgBoxResult
        On Error GoTo L0
        ' pct1 being visible marks player one's turn, and pct2 takes over once a write finishes.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano allows one write per turn, and it is set again at the end of this handler.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        ' An empty Text means the cell is free, and any text, even "0", counts as filled.
        If lRKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' Either kind of announcement blocks this cell.
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' lBacanje holds the throw count, so this cell accepts a write only while the count is
        ' exactly "1".
        If Not lBacanje.Text = "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' The tags of all five dice are checked together: the prompt appears only when every tag
        ' is empty, and a Yes scores the unselected dice as they are.
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then tekst = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If tekst = MsgBoxResult.No Then Exit Sub
        ' The score is taken from the dice Tag values, not from their displayed text.
        lRKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        Call SetColor(lRKare, "Kare")
        ' The new score is added to this column's subtotal, for example lZ3R "30" plus a score of
        ' 20 gives "50". If a label is empty, CInt throws and control jumps to L0.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRKare.Text)
        ' lZbir3 is rebuilt from all eight column subtotals rather than adjusted, so it always
        ' matches them.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' The grand total is the sum of the three section sums lZbir1, lZbir2 and lZbir3.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the writes still left, and reaching 0 ends the game with both players'
        ' totals.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            ' The game ends before the sound, AddPotez2 and turn reset, so none of those run on
            ' the last write.
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        ' The move is recorded with the form, the clicked cell, its column subtotal and both
        ' totals.
        Call AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' The throw count goes back to 0 and throwing is enabled again so the next player starts a
        ' fresh turn.
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        Exit Sub
' On any error the handler still spends a move and passes the turn, so the game cannot stall on
' this cell.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        ' "0" is written only after the turn has passed, and if BrPoteza reached 0 the handler
        ' exits above and this line does not run.
        lRKare.Text = "0" '3namjerno
    End Sub

    Private Sub lDYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDYamb.Click
        Dim tekst As MsgBoxResult
        On Error GoTo L0
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If lDYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' This column is filled in order: Yamb accepts a write only after lDKare already has a
        ' value.
        If lDKare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' Unlike the Kare cell, the prompt appears when any single die is unselected, because
        ' ScoreYamb takes all five tags.
        If (l1.Tag = "") Or (l2.Tag = "") Or (l3.Tag = "") Or (l4.Tag = "") Or (l5.Tag = "") Then tekst = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If tekst = MsgBoxResult.No Then Exit Sub
        ' The score lands in the column subtotal lZ3D, so the D column feeds lZbir3 through that
        ' label.
        lDYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        Call SetColor(lDYamb, "Yamb")
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        lDYamb.Text = "0" '3namjerno
    End Sub

    Private Sub lSYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSYamb.Click
        Dim tekst As MsgBoxResult
        On Error GoTo L0
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        ' This column has no order rule, so only the turn, write, fill and announcement checks
        ' guard it.
        If lSYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If (l1.Tag = "") Or (l2.Tag = "") Or (l3.Tag = "") Or (l4.Tag = "") Or (l5.Tag = "") Then tekst = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If tekst = MsgBoxResult.No Then Exit Sub
        lSYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        Call SetColor(lSYamb, "Yamb")
        ' Here the score goes into lZ3S, for example "0" plus 50 gives "50", and the sums below
        ' are rebuilt the same way.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        lSYamb.Text = "0" '3namjerno
    End Sub

    Private Sub lGDYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGDYamb.Click
        Dim tekst As MsgBoxResult
        On Error GoTo L0
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If
        If lGDYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' The GD column also requires its Kare cell, lGDKare, to be filled before Yamb can be
        ' written.
        If lGDKare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        End If
        If (l1.Tag = "") Or (l2.Tag = "") Or (l3.Tag = "") Or (l4.Tag = "") Or (l5.Tag = "") Then tekst = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If tekst = MsgBoxResult.No Then Exit Sub
        lGDYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        Call SetColor(lGDYamb, "Yamb")
        ' The subtotal lZ3GD collects this cell's score before lZbir3 and lZBIR are recomputed.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        Call OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True
        ' As in the other handlers, the failed cell is marked "0" so it counts as filled and
        ' cannot be chosen again.
        lGDYamb.Text = "0" '3namjerno
    End Sub

End Class
