' Three click handlers, one per cell of the Max row in the DG, G and R columns, each writing the
' sum of the five selected dice into its cell for the player shown by pct1. A handler first checks
' the shared turn flags (pct1, Upisano, Najava, Dirigovano) and the column's fill order. It then
' sets the cell, recomputes the column score from its Max, Min and 1 cells, and rebuilds lZbir2
' and lZBIR. Next it uses up one move from BrPoteza: GameOver4 runs when the count reaches zero;
' otherwise the move goes to AddPotez4 and the turn passes to the other side. Every handler uses
' On Error GoTo, so a runtime error still uses up the move and passes the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDGMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGMax.Click
        ' Any runtime error below, such as CInt on empty or non-numeric label text, jumps to Gr
        ' instead of leaving the handler.
        On Error GoTo Gr
        ' pct1 being visible marks this side's turn, and the handler sets it False once the cell
        ' is written.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf lDGMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
        ElseIf lDG6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
        Else
            ' The cell holds the plain sum of the five dice, for example 6+6+5+5+4 = 26.
            lDGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
            SetColor(lDGMax, "Max")
            ' The Max cell has just been set, so the column score depends only on lDGMin and lDG1
            ' being filled too. Until both are filled, lZ2DG keeps its earlier text.
            If lDGMax.Text <> "" And lDGMin.Text <> "" And lDG1.Text <> "" Then
                ' The column score is 0 when Min is not below Max, or when the 1 cell holds "0".
                If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                    lZ2DG.Text = "0"
                ElseIf lDG1.Text = "0" Then
                    lZ2DG.Text = "0"
                Else
                    ' The score is (Max − Min) × ones. For example, Max 26, Min 8 and ones 3 give
                    ' 18 × 3 = 54, which stays 54. With ones 4 the result is 72, which reaches 60
                    ' and becomes 102.
                    lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
                    If CInt(lZ2DG.Text) >= 60 Then lZ2DG.Text = CInt(lZ2DG.Text) + 30
                End If
            End If
            ' Section total of the eight column scores. An empty score label makes CInt raise an
            ' error, which sends control to Gr.
            lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
            ' BrPoteza is decremented before the check, so the write that brings it to zero calls
            ' GameOver4 and skips the sound, AddPotez4 and the reset below.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)
            ' The reset for the next turn follows. It zeroes the throw counters, re-enables both
            ' throw buttons and marks the write done.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' Hiding pct1 and showing pct2 passes the turn, so the guard at the top rejects
            ' further clicks from this side.
            pct1.Visible = False
            pct2.Visible = True
            ' Clears all five dice (text, selection Tag and image) so the next turn starts with no
            ' selection.
            lBacanje.Tag = ""
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
        End If
        Exit Sub
' The error path repeats the move count and turn handoff, so a failed write still costs a move.
Gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)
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
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' lDGMax is forced to "0" only when the game did not end above. It is set after the
        ' handoff, so it replaces any sum written before the error.
        lDGMax.Text = "0"
    End Sub

    Private Sub lGMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGMax.Click
        On Error GoTo Gr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf lGMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
        ElseIf lGMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
        Else
            ' Same sum as in the DG handler; the result feeds lZ2G through the Min and 1 cells of
            ' the G column.
            lGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
            SetColor(lGMax, "Max")
            If lGMax.Text <> "" And lGMin.Text <> "" And lG1.Text <> "" Then
                If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                    lZ2G.Text = "0"
                ElseIf lG1.Text = "0" Then
                    lZ2G.Text = "0"
                Else
                    ' Same formula and bonus rule as the DG column. For example, Max 27, Min 7 and
                    ' ones 2 give 40, which stays below 60 and earns no bonus.
                    lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
                    If CInt(lZ2G.Text) >= 60 Then lZ2G.Text = CInt(lZ2G.Text) + 30
                End If
            End If
            lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
        End If
        Exit Sub
' On error the G handler behaves like the DG one: one move is used, the turn passes, then lGMax
' becomes "0".
Gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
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
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' lGMax is set to "0" only if the game did not end.
        lGMax.Text = "0"
    End Sub

    Private Sub lRMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRMax.Click
        On Error GoTo Gr
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
        ElseIf lRMax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
        ElseIf lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
        ElseIf l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
        Else
            lRMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
            ' At exactly two remaining moves, a write after a throw other than the first is
            ' recorded as 0, not as the dice sum. With one move left, the sum is kept.
            If BrPoteza = 2 And lBacanje.Text <> "1" Then lRMax.Text = "0"
            SetColor(lRMax, "Max")
            If lRMax.Text <> "" And lRMin.Text <> "" And lR1.Text <> "" Then
                If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                    lZ2R.Text = "0"
                ElseIf lR1.Text = "0" Then
                    lZ2R.Text = "0"
                Else
                    ' Same (Max − Min) × ones score as the other columns, plus 30 once it reaches
                    ' 60. For example, Max 28, Min 6 and ones 3 give 66, which becomes 96.
                    lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                    If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
                End If
            End If
            lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
                Exit Sub
            End If
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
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
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
        End If
        Exit Sub
' On error the R handler follows the same path: one move is used, the turn passes, and lRMax
' becomes "0" unless the game ended.
Gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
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
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' As in the other handlers, this runs after the turn reset and overwrites whatever sum was
        ' already in lRMax.
        lRMax.Text = "0"
    End Sub

End Class
