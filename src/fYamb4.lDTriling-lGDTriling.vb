' Handles clicks on the lDTriling, lSTriling and lGDTriling cells of the score sheet, scoring the
' current dice into the clicked cell for the player whose turn pct1 shows. Each handler first runs
' guards over shared form state: pct1, Upisano, Najava, Dirigovano, the cell's own text and, for
' two of the cells, a cell above it. It then scores the dice tags with mDetermine1.ScoreTriling
' and adds the result to its column subtotal, the section total lZbir3 and the grand total lZBIR.
' Each entry spends one move from BrPoteza: the last move calls GameOver4, and any other move is
' recorded by AddPotez4 before pct1 is hidden and pct2 shown. A runtime error anywhere jumps to
' Greska, which still spends the move and passes the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    '---------------------------------------------------------------------
    Private Sub lDTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDTriling.Click
        ' Any runtime error from here on, including CInt on a non-numeric total label, jumps to
        ' Greska rather than leaving the handler half done.
        On Error GoTo Greska
        ' The guards run in a fixed order and each one exits without changing state, so the first
        ' failed check is the only message the player sees.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Upisano is set once a cell has been written this turn, so a second click cannot enter a
        ' score twice before the next throw.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' An empty Text marks an unfilled cell; Greska writes "0" so that a failed entry also
        ' counts as filled.
        If lDTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While the Najava or Dirigovano flag is set, the player cannot write into this cell at
        ' all.
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' This cell is only open once lD2para has been filled, which makes the column fill in
        ' order.
        If lD2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' rez keeps its default value (0) when no prompt is shown, so with at least one die
        ' selected the No test below never fires.
        Dim rez As MsgBoxResult
        ' The empty-Tag test on all five dice is the only way to reach the prompt; answering Yes
        ' lets the player score a selection that holds no dice.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub

        ' ScoreTriling reads only the Tag of each die, so the score depends on which dice are
        ' selected, not on the images shown.
        lDTriling.Text = mDetermine1.ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDTriling, "Triling")
        ' For example, if lZ3D is "20" and the cell gets "18", the subtotal becomes 38; an empty
        ' subtotal label would make CInt throw and divert to Greska.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDTriling.Text)
        ' The section total is rebuilt from all eight column subtotals instead of being
        ' incremented, so it stays consistent even if another handler changed a different column.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' The grand total adds the three section totals. GameOver4 receives it next to l1ZBIR, the
        ' other player's total.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Each written cell uses up one move. With BrPoteza at 1, this entry brings it to 0 and
        ' ends the game without handing the turn over.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez4 receives the column subtotal and the two totals that were just changed,
            ' together with the clicked cell as sender.
            AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

            ' The throw counters are reset and both throw buttons are enabled again so that the
            ' next player starts a fresh turn.
            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True

            ' Swapping pct1 and pct2 passes the turn; the first guard then rejects clicks until
            ' pct1 is made visible again.
            pct1.Visible = False
            pct2.Visible = True

            ' The dice text, tags and images are cleared so that the next ScoreTriling call cannot
            ' read a stale selection from this turn.
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False

            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If
        Exit Sub

' The error path repeats the normal end of turn without scoring, so an error never leaves the game
' stuck on the current player.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' Because the move is spent here as well, an error on the last move still calls GameOver4,
        ' using whatever totals were written before the error.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False
            pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False

            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' Writing "0" marks the cell as used, so the "Polje je popunjeno" guard blocks it on
            ' later turns.
            lDTriling.Text = "0"
        End If
    End Sub

    '---------------------------------------------------------------------
    Private Sub lSTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSTriling.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Unlike the other two cells, lSTriling checks no cell above it and can be filled at any
        ' point in its column.
        If lSTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rez As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub

        ' The scoring path matches lDTriling, but the points go to lZ3S.
        lSTriling.Text = mDetermine1.ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSTriling, "Triling")
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False
            pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False

            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If
        Exit Sub
' This is the same recovery as in lDTriling, but for the S column.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False
            pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False

            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' This marks lSTriling as used after an error, in the same way as lDTriling.
            lSTriling.Text = "0"
        End If
    End Sub

    '---------------------------------------------------------------------
    Private Sub lGDTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDTriling.Click
        On Error GoTo Greska
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGDTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' lGDTriling opens only after lGD2para has been filled, the same ordering rule used by
        ' lDTriling.
        If lGD2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rez As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub

        lGDTriling.Text = mDetermine1.ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDTriling, "Triling")
        ' The points go to the lZ3GD subtotal, which is then counted in the same eight-column sum
        ' for lZbir3.
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False
            pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False

            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        End If
        Exit Sub
' This is the same recovery path as in the other two handlers, with AddPotez4 given the lZ3GD
' subtotal.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()
            bVecSeMenja = True

            pct1.Visible = False
            pct2.Visible = True

            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False

            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' The "0" marks lGDTriling as filled, so the guard refuses it on any later turn.
            lGDTriling.Text = "0"
        End If
    End Sub

End Class
