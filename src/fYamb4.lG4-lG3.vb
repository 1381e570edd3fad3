' Scores one player's clicks on two fields of a score column: each click counts the selected dice
' whose Tag matches the field's face and writes that sum into the field. Both handlers follow the
' same chain. They check the turn and the state flags shared through mMain, check that the field
' below is already filled, write the field score, and then rebuild the subtotal lZG, the column
' total lZbir1 and the grand total lZBIR. Each entry lowers the move count in mMain and then
' either ends the game through GameOver4 or clears the dice and passes play to the other side. A
' runtime error still uses up the move and passes the turn.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lG4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG4.Click
        ' Any runtime error from here on jumps to ErrHand, which still completes the turn
        ' hand-over.
        On Error GoTo ErrHand

        ' A hidden pct1 means it is not this side's turn; a successful entry hides it again at the
        ' end.
        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' mMain.Upisano allows one entry per turn; it is set True below once this entry is
        ' written.
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' An announced or directed move blocks this field, so both flags must be clear to write
        ' here.
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If
        ' lG4 may only be filled once lG5 holds a value, so this column is written upward one
        ' field at a time.
        If Me.lG5.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim iIra As MsgBoxResult

        ' No die carries a Tag, so the field would score zero; the player must confirm before it
        ' is written.
        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then
            iIra = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' When the prompt is skipped, iIra keeps its default value, which is not No, so the entry
        ' goes ahead.
        If iIra = MsgBoxResult.No Then Exit Sub

        Dim num As String = "4"

        With Me.lG4
            ' A field is written only once; any existing text, even a zero, blocks a second entry.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"
            ' Each die whose Tag equals num adds num, so tags 4, 4, 2, 4, 6 give 12. The match is
            ' a string comparison, so only an exact "4" counts.
            If Me.l1.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l2.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l3.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l4.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l5.Tag = num Then .Text = CInt(.Text) + CInt(num)
            mMain.SetColor(Me.lG4, "4")
        End With

        ' The subtotal is rebuilt from zero over all six fields, skipping empty ones; with lG5 at
        ' 10, lG4 at 12 and the rest empty it becomes 22.
        Me.lZG.Text = "0"
        If Me.lG1.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG1.Text))
        If Me.lG2.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG2.Text))
        If Me.lG3.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG3.Text))
        If Me.lG4.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG4.Text))
        If Me.lG5.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG5.Text))
        If Me.lG6.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG6.Text))

        ' Each of the eight section totals must hold a number, or CInt raises an error and control
        ' goes to ErrHand.
        Me.lZbir1.Text = CStr(CInt(Me.lZD.Text) + CInt(Me.lZS.Text) + CInt(Me.lZGD.Text) + CInt(Me.lZDG.Text) + CInt(Me.lZG.Text) + CInt(Me.lZR.Text) + CInt(Me.lZSN.Text) + CInt(Me.lZN.Text))
        Me.lZBIR.Text = CStr(CInt(Me.lZbir1.Text) + CInt(Me.lZbir2.Text) + CInt(Me.lZbir3.Text))

        ' BrPoteza counts the moves left. If this entry uses the last one, GameOver4 receives both
        ' totals and both player names, and the hand-over below is skipped.
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then

            mMain.GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")
        AddPotez4(Me, sender, Me.lZG, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Throw counters go back to zero and both throw buttons come back on for the next turn.
        Me.lBacanje2.Text = 0
        Me.lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True
        ' Marking the entry done and swapping pct1 and pct2 makes the turn check refuse further
        ' clicks on this side.
        mMain.Upisano = True
        Me.OcistiSvaPolja()
        mMain.bVecSeMenja = True
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        ' Every die loses its value, selection Tag and picture, so the next throw starts from an
        ' empty set.
        Me.lBacanje.Tag = ""
        Me.l1.Text = ""
        Me.l1.Tag = ""
        Me.l2.Text = ""
        Me.l2.Tag = ""
        Me.l3.Text = ""
        Me.l3.Tag = ""
        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        Me.lNajava.Text = "Nema"
        Me.cIzaberi.Enabled = False
        Me.cIzaberi2.Enabled = False
        Me.l1.Image = Nothing
        Me.l2.Image = Nothing
        Me.l3.Image = Nothing
        Me.l4.Image = Nothing
        Me.l5.Image = Nothing
        Exit Sub
' Both paths share the same move count and hand-over, so a failed entry still uses up a move and
' passes the turn. The totals are not rebuilt on this path.
ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then

            mMain.GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")
        AddPotez4(Me, sender, Me.lZG, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje2.Text = 0
        Me.lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True
        mMain.Upisano = True
        Me.OcistiSvaPolja()
        mMain.bVecSeMenja = True
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Me.lBacanje.Tag = ""
        Me.l1.Text = ""
        Me.l1.Tag = ""
        Me.l2.Text = ""
        Me.l2.Tag = ""
        Me.l3.Text = ""
        Me.l3.Tag = ""
        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        Me.lNajava.Text = "Nema"
        Me.cIzaberi.Enabled = False
        Me.cIzaberi2.Enabled = False
        Me.l1.Image = Nothing
        Me.l2.Image = Nothing
        Me.l3.Image = Nothing
        Me.l4.Image = Nothing
        Me.l5.Image = Nothing
        ' This runs last, after the hand-over, so the field counts as filled with a score of zero.
        Me.lG4.Text = "0"
    End Sub

    ''' <summary>
    ''' Same chain as lG4_Click, with num set to 3 and lG4 as the field that must already be filled.
    ''' </summary>
    Private Sub lG3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG3.Click
        On Error GoTo ErrHand

        If Me.pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If
        ' lG3 waits on lG4, which keeps the column filling upward.
        If Me.lG4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim iIra As MsgBoxResult

        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then
            iIra = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If iIra = MsgBoxResult.No Then Exit Sub

        Dim num As String = "3"

        With Me.lG3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"
            ' With tags 3, 3, 3, 1, 5 the field becomes 9; dice with other tags add nothing.
            If Me.l1.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l2.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l3.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l4.Tag = num Then .Text = CInt(.Text) + CInt(num)
            If Me.l5.Tag = num Then .Text = CInt(.Text) + CInt(num)
            mMain.SetColor(Me.lG3, "3")
        End With

        ' The subtotal is summed again over all six fields, so the new score for lG3 is included.
        Me.lZG.Text = "0"
        If Me.lG1.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG1.Text))
        If Me.lG2.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG2.Text))
        If Me.lG3.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG3.Text))
        If Me.lG4.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG4.Text))
        If Me.lG5.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG5.Text))
        If Me.lG6.Text <> "" Then Me.lZG.Text = CStr(CInt(Me.lZG.Text) + CInt(Me.lG6.Text))

        Me.lZbir1.Text = CStr(CInt(Me.lZD.Text) + CInt(Me.lZS.Text) + CInt(Me.lZGD.Text) + CInt(Me.lZDG.Text) + CInt(Me.lZG.Text) + CInt(Me.lZR.Text) + CInt(Me.lZSN.Text) + CInt(Me.lZN.Text))
        Me.lZBIR.Text = CStr(CInt(Me.lZbir1.Text) + CInt(Me.lZbir2.Text) + CInt(Me.lZbir3.Text))

        ' When the move count reaches zero, the game ends here and the turn is not handed over.
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then

            mMain.GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")
        AddPotez4(Me, sender, Me.lZG, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje2.Text = 0
        Me.lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True
        mMain.Upisano = True
        Me.OcistiSvaPolja()
        mMain.bVecSeMenja = True
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Me.lBacanje.Tag = ""
        Me.l1.Text = ""
        Me.l1.Tag = ""
        Me.l2.Text = ""
        Me.l2.Tag = ""
        Me.l3.Text = ""
        Me.l3.Tag = ""
        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        Me.lNajava.Text = "Nema"
        Me.cIzaberi.Enabled = False
        Me.cIzaberi2.Enabled = False
        Me.l1.Image = Nothing
        Me.l2.Image = Nothing
        Me.l3.Image = Nothing
        Me.l4.Image = Nothing
        Me.l5.Image = Nothing
        Exit Sub
' Failures follow the same path as in lG4_Click: the move is counted, the turn passes and the
' field is left at zero.
ErrHand:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then

            mMain.GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
            Exit Sub
        End If

        mMain.sndPlay("upis.wav")
        AddPotez4(Me, sender, Me.lZG, Me.lZbir1, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        Me.lBacanje2.Text = 0
        Me.lBacanje1.Text = 0
        Me.cBacaj.Enabled = True
        Me.cBacaj1.Enabled = True
        mMain.Upisano = True
        Me.OcistiSvaPolja()
        mMain.bVecSeMenja = True
        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Me.lBacanje.Tag = ""
        Me.l1.Text = ""
        Me.l1.Tag = ""
        Me.l2.Text = ""
        Me.l2.Tag = ""
        Me.l3.Text = ""
        Me.l3.Tag = ""
        Me.l4.Text = ""
        Me.l4.Tag = ""
        Me.l5.Text = ""
        Me.l5.Tag = ""
        Me.lBacanje.Text = "0"
        Me.lNajava.Text = "Nema"
        Me.cIzaberi.Enabled = False
        Me.cIzaberi2.Enabled = False
        Me.l1.Image = Nothing
        Me.l2.Image = Nothing
        Me.l3.Image = Nothing
        Me.l4.Image = Nothing
        Me.l5.Image = Nothing
        ' Set after the hand-over, so a later click on lG3 is refused as already filled.
        Me.lG3.Text = "0"
    End Sub
End Class
