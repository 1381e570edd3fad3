' Scores two cells, lDR1 and lDR2, of the form's score sheet when the current player clicks one of
' them, then ends that player's turn. Each handler first checks the turn and cell state. It then
' writes the cell's value from the Tags of the five labels l1 to l5, recomputes lZSN and the
' column and grand totals, and counts down BrPoteza, calling GameOver4 when it reaches zero.
' Otherwise it records the move through mPonistiUpis.AddPotez4, resets the roll and label state,
' and hands the turn over by swapping the visibility of pct1 and pct2. Both handlers share the
' form-level flags Upisano, Najava, Dirigovano and bVecSeMenja with the rest of the class.
Imports WMPLib

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDR1.Click
        ' Any runtime error below, such as CInt failing on a label text that is not a number,
        ' jumps to Err_Picture, which still ends the turn.
        On Error GoTo Err_Picture
        ' pct1 being visible marks the first player's turn; each guard shows a message and leaves
        ' the sheet untouched.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The cell can only be filled while it holds "D", the marker for the cell that Dirigovano
        ' refers to; any other text means a different cell was chosen.
        If Dirigovano = True And lDR1.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' MS stays at its default when no prompt appears, and that default is not No, so the write
        ' goes ahead unless the player declines.
        Dim MS As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MS = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MS = MsgBoxResult.No Then Exit Sub
        ' The cell value is n times the number of labels whose Tag equals n; with Tags "1", "1",
        ' "4", "1", "6" lDR1 becomes 3, and with no matching Tag it becomes 0.
        Dim n As String = "1"

        With lDR1
            .Text = "0"
            If l1.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l2.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l3.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l4.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l5.Tag = n Then .Text = CInt(.Text) + CInt(n)
        End With



        ' lZSN is rebuilt from scratch over all six lDR cells, skipping empty ones, so earlier
        ' writes are summed again rather than added incrementally.
        lZSN.Text = "0"
        If lDR1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR1.Text)
        If lDR2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR2.Text)
        If lDR3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR3.Text)
        If lDR4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR4.Text)
        If lDR5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR5.Text)
        If lDR6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR6.Text)

        ' The 30-point bonus needs all six cells filled and a sum of at least 60; for example 3,
        ' 6, 12, 16, 15 and 18 sum to 70, and lZSN shows 100.
        If lDR1.Text <> "" And lDR2.Text <> "" And lDR3.Text <> "" And lDR4.Text <> "" And lDR5.Text <> "" And lDR6.Text <> "" AndAlso CInt(lZSN.Text) >= 60 Then
            lZSN.Text = CInt(lZSN.Text) + 30
        End If

        ' Each of these eight labels must hold a number, since an empty text makes CInt fail and
        ' sends control to Err_Picture.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' lZ2SN is computed only once lDRMax, lDRMin and lDR1 are all filled: (lDRMax - lDRMin) *
        ' lDR1, or 0 when Min is not below Max or lDR1 is 0. With Max 28, Min 8 and lDR1 3 it is
        ' 60, which reaches the threshold and becomes 90.
        If lDRMax.Text <> "" And lDRMin.Text <> "" And lDR1.Text <> "" Then
            If CInt(lDRMin.Text) >= CInt(lDRMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lDR1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                lZ2SN.Text = (CInt(lDRMax.Text) - CInt(lDRMin.Text)) * CInt(lDR1.Text)

                If CInt(lZ2SN.Text) >= 60 Then
                    lZ2SN.Text = CInt(lZ2SN.Text) + 30
                End If

            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        ' lZBIR sums the three column totals; lZbir2 has just been refreshed because lZ2SN may
        ' have changed.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' When the last move is used up, GameOver4 gets both players' totals and names, and the
        ' handler returns without sound, undo record or reset.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' Records the move for undo; unlike the lDR2 call, this one also hands over lZ2SN, lZbir2
        ' and lZ2SN's new text, since writing lDR1 can change them.
        mPonistiUpis.AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, True, False, lZ2SN, lZbir2, lZ2SN.Text, True)

        ' Turn reset: the roll counters go to zero, the roll buttons are re-enabled, the
        ' chosen-cell state is cleared, and the cell is colored yellow before SetColor runs.
        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR1.ForeColor = Color.Yellow

        SetColor(lDR1, "1")
        ' Upisano blocks a second write by the guard above until it is cleared elsewhere; the
        ' pct1/pct2 swap passes the turn to the other player.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct1.Visible = False
        pct2.Visible = True

        ' The five labels lose their text, Tag and image so the next player starts with no
        ' selection, and lNajava and the two choose buttons are reset.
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

        Exit Sub
' Shows the error text, then runs the same countdown, undo record and turn reset as the normal
' path, except SetColor, and finally writes 0 into lDR1 so the cell is neither empty nor "D".
Err_Picture:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, True, False, lZ2SN, lZbir2, lZ2SN.Text, True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR1.ForeColor = Color.Yellow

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

        lDR1.Text = "0"

    End Sub

    Private Sub lDR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDR2.Click
        On Error GoTo Err_Picture
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' These are the same guards as in lDR1_Click; only the cell checked against "D" differs.
        If Dirigovano = True And lDR2.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim MS As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MS = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MS = MsgBoxResult.No Then Exit Sub

        ' Counts the Tags equal to "2" and adds 2 for each, so two matching labels give lDR2 a
        ' value of 4.
        Dim n As String = "2"

        With lDR2

            .Text = "0"
            If l1.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l2.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l3.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l4.Tag = n Then .Text = CInt(.Text) + CInt(n)
            If l5.Tag = n Then .Text = CInt(.Text) + CInt(n)
        End With

        ' Unlike lDR1_Click, lZ2SN and lZbir2 are not recomputed here, because the lZ2SN formula
        ' uses only lDR1.
        lZSN.Text = "0"
        If lDR1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR1.Text)
        If lDR2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR2.Text)
        If lDR3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR3.Text)
        If lDR4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR4.Text)
        If lDR5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR5.Text)
        If lDR6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lDR6.Text)

        If lDR1.Text <> "" And lDR2.Text <> "" And lDR3.Text <> "" And lDR4.Text <> "" And lDR5.Text <> "" And lDR6.Text <> "" AndAlso CInt(lZSN.Text) >= 60 Then
            lZSN.Text = CInt(lZSN.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' Nothing and "0" are passed for the lZ2SN-related arguments because this write leaves
        ' lZ2SN and lZbir2 unchanged.
        mPonistiUpis.AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR2.ForeColor = Color.Yellow

        SetColor(lDR2, "2")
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

        Exit Sub
' Same error path as in lDR1_Click, ending with lDR2 set to "0".
Err_Picture:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR2.ForeColor = Color.Yellow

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

        lDR2.Text = "0"

    End Sub
End Class
