' Records a number-column entry for the current player of a two-player dice-scoring form, with one
' click handler each for the lS1 and lS2 cells. Each handler checks turn and entry state, writes
' the sum of the controls l1 to l5 whose Tag equals the cell's face value, then recomputes the
' column subtotal, the block totals and the grand total lZBIR. Both then count down BrPoteza, end
' the game through GameOver2 when it reaches zero, and otherwise log the move with AddPotez2 and
' hand the turn over by swapping pct1 and pct2. That swap drives the turn check at the top of each
' handler.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS1.Click

        Dim cBroj As String
        Dim Resp As MsgBoxResult

        On Error GoTo Err

        ' pct1 being visible marks this player's turn, so a hidden pct1 rejects the click before
        ' any state is read.
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", vbExclamation) : Exit Sub

        If Upisano Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        End If

        ' Najava and SlNajava each block manual entry into this cell while they are set.
        If Najava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If

        ' Resp is only assigned here, so when at least one Tag is non-empty it keeps its default
        ' value and the vbNo test below cannot exit.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Resp = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", vbYesNo)
        End If

        If Resp = vbNo Then
            Exit Sub
        End If

        cBroj = "1"

        With lS1
            ' Any existing text means the cell was already scored, so it can never be overwritten.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", vbInformation)
                Exit Sub
            End If
            ' Starting from "0", each control whose Tag matches adds the face value; Tags 1, 1, 3,
            ' 1, 5 give 3.
            .Text = "0"
            If l1.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l2.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l3.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l4.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l5.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)

            SetColor(lS1, "1")

        End With

        ' The subtotal is rebuilt from scratch on every entry, and empty cells are skipped.
        lZS.Text = "0"

        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)

        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)

        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)

        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)

        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)

        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)

        ' The bonus of 30 applies only once all six cells are filled and their sum reaches 60; for
        ' example, 4+8+12+16+15+6 = 61 becomes 91.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        End If

        ' CInt needs every one of these eight totals to hold numeric text; blank text raises an
        ' error that jumps to Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' lZ2S is computed only when lSMax, lSMin and lS1 are all filled; for example, max 28, min
        ' 8 and ones 3 give (28-8)*3 = 60, which becomes 90 with the bonus.
        If lSMax.Text <> "" And lSMin.Text <> "" And lS1.Text <> "" Then
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
            ElseIf lS1.Text = "0" Then
                lZ2S.Text = "0"
            Else
                lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                If CInt(lZ2S.Text) >= 60 Then lZ2S.Text = CInt(lZ2S.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' When this counter reaches zero, GameOver2 receives both players' totals, and the move is
        ' neither logged nor handed over.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' lZ2S is passed along because entering ones also changes that derived cell.
        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, True, False, lZ2S, lZbir2, lZ2S.Text, True)
        ' These steps reset the throw count, re-enable cBacaj, set Upisano to block a second
        ' entry, clear the field states and pass the turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' After showing the error, the handler still counts the move and passes the turn, so the game
' keeps advancing.
Err:
        MsgBox(Err.Description, vbCritical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, True, False, lZ2S, lZbir2, lZ2S.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' This runs after the handoff and is skipped when the game ended above.
        lS1.Text = "0"

    End Sub

    ''' <summary>
    ''' This handler follows the lS1 steps but has no lZ2S calculation, since that cell depends only
    ''' on lS1.
    ''' </summary>
    Private Sub lS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS2.Click

        Dim cBroj As String
        Dim Resp As MsgBoxResult

        On Error GoTo Err

        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", vbExclamation) : Exit Sub

        If Upisano Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Resp = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", vbYesNo)
        End If

        If Resp = vbNo Then
            Exit Sub
        End If

        cBroj = "2"

        With lS2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", vbInformation)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l2.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l3.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l4.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)
            If l5.Tag = cBroj Then .Text = CInt(.Text) + CInt(cBroj)

            SetColor(lS2, "2")

        End With

        lZS.Text = "0"

        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)

        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)

        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)

        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)

        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)

        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)

        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        ' Nothing and "0" stand in for the lZ2S arguments because no derived cell changed.
        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

Err:
        MsgBox(Err.Description, vbCritical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' As with lS1, the cell is forced to "0" only after a non-final move.
        lS2.Text = "0"

    End Sub
End Class
