' Scores the first two fields of one column on a two-player dice score sheet. Each click handler
' runs in the same order. It checks whose turn it is and the entry flags, scores the field from
' the die faces kept in the die labels' Tag, and rebuilds the column and sheet totals. It then
' spends one move from BrPoteza and either ends the game or records the move and passes the turn
' by clearing all dice state. Upisano, Najava, Dirigovano, BrPoteza and bVecSeMenja are shared
' form state. The error path still spends the move, so a failed entry never stalls the game.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lR1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR1.Click
        On Error GoTo lInfo
        ' The guards run in order. pct1 being visible marks this player's turn, Upisano blocks a
        ' second entry in the same turn, and Najava or Dirigovano block this field while another
        ' field is pending.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If lBacanje.Text <> "1" And BrPoteza > 2 Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim nR As MsgBoxResult
        ' nR keeps its default when any die is selected, and that default is not No, so the entry
        ' continues. The prompt only appears when no die Tag is set.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then nR = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If nR = MsgBoxResult.No Then Exit Sub

        Dim intR As String = "1"
        With lR1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Each die label's Tag holds its face as text, and the field is the sum of the faces
            ' equal to 1. For example, Tags 1,1,4,1,6 give 3.
            .Text = "0"
            If l1.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l2.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l3.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l4.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l5.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            ' With exactly two moves left and any throw count other than one, the field is written
            ' as 0 instead of the sum.
            If BrPoteza = 2 And lBacanje.Text <> "1" Then .Text = "0"
            SetColor(lR1, "1")

        End With
        ' The column total is rebuilt from every filled field. The 30-point bonus is added only
        ' once all six are filled and their sum reaches 60, so 62 becomes 92.
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If

        ' All eight column totals must already hold numbers, otherwise CInt raises and control
        ' jumps to lInfo.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' This second total needs max, min and ones filled. It is (max - min) times ones, or 0
        ' when min is not below max, with the same 30 bonus at 60 or more. For example, max 28,
        ' min 8 and ones 4 give 80, which becomes 110.
        If lRMax.Text <> "" And lRMin.Text <> "" And lR1.Text <> "" Then
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                lZ2R.Text = "0"
            Else
                ' A ones value of 0 makes the product 0, so it is set directly and the calculation
                ' is skipped.
                If lR1.Text = "0" Then lZ2R.Text = "0" : GoTo Igrac2
                lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
            End If
        End If

Igrac2:
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' The grand total adds the three subtotals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Reaching zero moves ends the game with both totals and both names, and the turn
        ' hand-over is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            ' The second-total label and its text are passed along here; lR2_Click passes neither.
            AddPotez4(Me, sender, lZR, lZbir1, lZBIR, True, False, lZ2R, lZbir2, lZ2R.Text, True)
            ' The throw counters reset, the throw buttons re-enable and Upisano is set. Then the
            ' turn indicator switches to pct2, and each die's face, Tag and image are cleared so
            ' the next scoring starts from empty dice.
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()

            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True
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
' Any runtime error, such as CInt on a non-numeric label, shows its message, yet the move is still
' spent and the turn still passes.
lInfo:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZR, lZbir1, lZBIR, True, False, lZ2R, lZbir2, lZ2R.Text, True)

            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()

            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True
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
            ' The field is set to 0 last, so it counts as filled even when scoring failed partway.
            lR1.Text = "0"

        End If
    End Sub
    ''' <summary>
    ''' Follows the same flow as lR1_Click for faces of 2. It does not recompute the second column
    ''' total or lZbir2, so the grand total uses lZbir2 as it stands.
    ''' </summary>
    Private Sub lR2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR2.Click
        On Error GoTo lInfo
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If lBacanje.Text <> "1" And BrPoteza > 2 Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim nR As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then nR = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If nR = MsgBoxResult.No Then Exit Sub

        Dim intR As String = "2"
        With lR2
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' For example, Tags 2,2,5,2,3 give 6.
            If l1.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l2.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l3.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l4.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If l5.Tag = intR Then .Text = CInt(.Text) + CInt(intR)
            If BrPoteza = 2 And lBacanje.Text <> "1" Then .Text = "0"
            SetColor(lR2, "2")

        End With
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            ' No second-total label is passed, and "0" stands in as its text.
            AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()

            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True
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
lInfo:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()

            bVecSeMenja = True

            pct1.Visible = False : pct2.Visible = True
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
            ' The field is set to 0 last, so it counts as filled even when scoring failed partway.
            lR2.Text = "0"
        End If
    End Sub
End Class
