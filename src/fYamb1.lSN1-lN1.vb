' Handles clicks on two scoring cells, lSN1 and lN1, each writing a score for the current dice
' into its own column under different announcement rules. Each handler first runs a chain of
' guards on shared form state: Upisano, RightButton, Najava, SlNajava and lBacanje. It then counts
' the dice whose Tag is "1" and recomputes, in order, the column total, the first sum row, the
' column's max-min product cell, the second sum row and the grand total. Finally it decrements
' BrPoteza, which ends the game at zero, or records the move through AddPotez1 and resets the
' throw state for the next turn.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lSN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSN1.Click
        ' Any runtime error, such as CInt on a non-numeric label, jumps to gre, and gre still
        ' completes the turn.
        On Error GoTo gre
        Dim msg As MsgBoxResult
        Dim L As String = "1"

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A flagged right click uses up this click without entering a score, and resetting the
        ' flag lets the next click through.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If

        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If


        ' Without an announcement this column only accepts a score on the first throw, when
        ' lBacanje shows "1".
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If lSN1.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' msg keeps its default value when no prompt appears, so it cannot equal No and scoring
        ' continues; only an explicit No aborts.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If msg = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The score is the count of dice tagged "1": tags "1","1","3","","" give 2. Starting from
        ' "0" means that no matching dice still fills the cell.
        With Me.lSN1
            .Text = "0"
            If l1.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l2.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l3.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l4.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l5.Tag = L Then .Text = CInt(.Text) + CInt(L)
        End With

        SetColor(lSN1, "1")
        lZSN.Text = "0"
        If lSN1.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
        If lSN2.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
        If lSN3.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
        If lSN4.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN4.Text)
        If lSN5.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN5.Text)
        If lSN6.Text <> "" Then lZSN.Text = CInt(lZSN.Text) + CInt(lSN6.Text)

        ' The bonus applies only once all six cells are filled: a sum of 62 becomes 92, while 59
        ' stays 59.
        If lSN1.Text <> "" And lSN2.Text <> "" And lSN3.Text <> "" And lSN4.Text <> "" And lSN5.Text <> "" And lSN6.Text <> "" Then
            If CInt(lZSN.Text) >= 60 Then lZSN.Text = CInt(lZSN.Text) + 30
        End If

        ' All eight column totals are added, so each total label must hold a number or CInt raises
        ' an error into gre.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' The product is (Max − Min) × ones when Min < Max and ones is nonzero. For example, Max
        ' 28, Min 8 and ones 3 give 60, which the bonus turns into 90.
        If lSNMax.Text <> "" And lSNMin.Text <> "" And lSN1.Text <> "" Then
            If CInt(lSNMin.Text) >= CInt(lSNMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lSN1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                lZ2SN.Text = (CInt(lSNMax.Text) - CInt(lSNMin.Text)) * CInt(lSN1.Text)
                If CInt(lZ2SN.Text) >= 60 Then lZ2SN.Text = CInt(lZ2SN.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        ' BrPoteza counts the remaining entries. When it reaches zero, GameOver receives the grand
        ' total and the sound, history and reset steps are skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZSN, lZbir1, lZBIR, True, False, lZ2SN, lZbir2, lZ2SN.Text, True)

        lBacanje.Text = "0"
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        ' Setting Upisano makes the first guard of either handler reject any further entry.
        Upisano = True

        OcistiSvaPolja()
        Exit Sub
' The error path repeats the end-of-turn steps without recomputing totals. It then writes "0" so
' the cell counts as filled.
gre:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZSN, lZbir1, lZBIR, True, False, lZ2SN, lZbir2, lZ2SN.Text, True)

        lBacanje.Text = "0"
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True

        OcistiSvaPolja()
        lSN1.Text = "0"

    End Sub

    ''' <summary>
    ''' Scores ones in the announced column. This is allowed when Najava is set and this cell shows
    ''' "N", or on the first throw when nothing is announced.
    ''' </summary>
    Private Sub lN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN1.Click
        On Error GoTo gre
        Dim msg As MsgBoxResult
        Dim L As String = "1"
        With Me.lN1

            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If RightButton = True Then
                RightButton = False
                Exit Sub
            End If

            ' An active announcement in the other column, SlNajava, blocks this one.
            If SlNajava = True Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If


            If Najava = False And lBacanje.Text <> "1" Then
                MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' An announced cell shows "N", so with Najava set any other text means a different
            ' cell was announced.
            If Najava = True And lN1.Text <> "N" Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If


            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)

            End If

            If msg = MsgBoxResult.No Then
                Exit Sub
            End If

            ' "N" marks an announced but empty cell, so only other text counts as filled. Unlike
            ' lSN1_Click, this check runs after the dice prompt.
            If .Text <> "" And .Text <> "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            .Text = "0"
            .ForeColor = Color.Yellow

            If l1.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l2.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l3.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l4.Tag = L Then .Text = CInt(.Text) + CInt(L)
            If l5.Tag = L Then .Text = CInt(.Text) + CInt(L)

            SetColor(lN1, "1")
            lZN.Text = "0"
            If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
            If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
            If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
            If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
            If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
            If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)

            If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
                If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
            End If

            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

            ' Same product rule as the other column, using lNMax, lNMin and this cell's ones
            ' count.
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


            ' When this entry is the last one, the game ends here, and Najava and Upisano stay as
            ' they were.
            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub


            sndPlay("upis.wav")

            AddPotez1(Me, sender, lZN, lZbir1, lZBIR, True, False, lZ2N, lZbir2, lZ2N.Text, True)

            lBacanje.Text = "0"
            cBacaj.Enabled = True
        End With
        ' This clears Najava rather than SlNajava and leaves SN visible, unlike lSN1_Click.
        Najava = False
        Upisano = True

        OcistiSvaPolja()
        Exit Sub
' Whatever failed, the turn is still counted and recorded, so BrPoteza stays in step with the
' cells the player has used.
gre:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, True, False, lZ2N, lZbir2, lZ2N.Text, True)

        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Najava = False
        Upisano = True

        OcistiSvaPolja()
        ' Forcing "0" and yellow text marks the cell as filled, so the check at 161 rejects later
        ' clicks.
        lN1.Text = "0" : lN1.ForeColor = Color.Yellow
    End Sub

End Class
