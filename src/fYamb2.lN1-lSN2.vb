' Two click handlers score a cell for the first player's sheet and then hand the turn to the
' second player. Each checks turn and announcement state, then adds the face values of the dice
' whose Tag matches the cell's number. Next it rebuilds the column total, the grand totals and the
' move counter. The form-level flags Upisano, Najava, SlNajava and RightButton, plus the pct1/pct2
' visibility pair, carry state between these handlers and the rest of the form. On any runtime
' error the handler still finishes the turn.
Option Explicit On
Imports System.Drawing

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lN1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN1.Click
        ' Any failed CInt, for example on an empty total label, jumps to lErr, which still
        ' completes the move.
        On Error GoTo lErr

        Dim varMessage As MsgBoxResult
        ' A hidden pct1 means it is not this player's turn, so nothing is written.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True And lN1.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            varMessage = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' varMessage stays at its default unless the no-dice dialog was shown, so only an explicit
        ' No cancels.
        If varMessage = MsgBoxResult.No Then Exit Sub

        Dim intBroj As String = "1" 'postavljanje broja koji se treba broji

        Dim lbl As Label = lN1 'apliciranje datog label-a 
        ' "N" marks this cell as announced rather than filled, so it is still writable.
        If lbl.Text <> "" And lbl.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        lbl.Text = "0"
        lbl.ForeColor = Color.Yellow

        ' Only dice tagged "1" count; with Tags 1,1,3,1,5 the cell becomes 3.
        If l1.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l2.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l3.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l4.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l5.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        SetColor(lN1, "1")
        lbl = Nothing 'brisanje label-a

        ' The column total is rebuilt from scratch over all six cells, skipping empty ones.
        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)

        ' The bonus applies only once all six cells are filled; a total of 62 becomes 92.
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' This second-section value is (max − min) × ones, and is zero when max ≤ min or ones is
        ' 0; max 28, min 8 and ones 3 give 60, which becomes 90.
        If lNMax.Text <> "" And lNMin.Text <> "" And lN1.Text <> "" Then
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            ElseIf lN1.Text = "0" Then
                lZ2N.Text = "0"
            Else
                lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' When the last move is used up, the game ends here, without the sound, the move record or
        ' the turn handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Records the move with the touched total labels before the dice and flags are reset.
        AddPotez2(Me, sender, lZN, lZbir1, lZBIR, True, False, lZ2N, lZbir2, lZ2N.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True

        ' Upisano blocks a second write until it is cleared elsewhere; Najava is consumed by this
        ' write.
        Najava = False : Upisano = True

        OcistiSvaPolja()
        ' Swapping the two indicators makes the first check of these handlers reject further
        ' clicks from this player.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Error path: it repeats the normal turn ending so the game cannot stall, then forces the cell to
' 0.
lErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZN, lZbir1, lZBIR, True, False, lZ2N, lZbir2, lZ2N.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True

        Najava = False : Upisano = True

        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lN1.Text = "0"
        lN1.ForeColor = Color.Yellow
        Exit Sub
    End Sub


    ''' <summary>
    ''' The same flow for a cell scoring twos, gated by the column-wide SlNajava flag instead of
    ''' Najava, and with no second-section recomputation.
    ''' </summary>
    Private Sub lSN2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSN2.Click
        On Error GoTo lErr

        Dim varMessage As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lSN2.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            varMessage = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If varMessage = MsgBoxResult.No Then Exit Sub

        Dim intBroj As String = "2" 'postavljanje broja koji se treba broji

        Dim lbl As Label = lSN2 'apliciranje datog label-a 
        lbl.Text = "0"
        ' Dice tagged "2" add 2 each, so Tags 2,2,6,2,1 give 6.
        If l1.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l2.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l3.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l4.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        If l5.Tag = intBroj Then lbl.Text = CInt(lbl.Text) + CInt(intBroj)
        SetColor(lSN2, "2")
        lbl = Nothing 'brisanje label-a

        lZSN.Text = "0"
        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)

        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' lZbir2 is used as it stands, since this column does not feed the second section.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Nothing and "0" take the place of the second-section label and value.
        AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True

        ' Hides the SN indicator and clears the column announcement, so the next turn starts
        ' unannounced.
        SN.Visible = False : SlNajava = False : Upisano = True

        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' The same recovery as lN1: it finishes the turn, then sets the cell to 0.
lErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZSN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True

        SN.Visible = False : SlNajava = False : Upisano = True

        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lSN2.Text = "0"
        Exit Sub
    End Sub

End Class
