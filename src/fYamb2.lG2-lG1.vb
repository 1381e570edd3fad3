' Click handlers for two cells of player one's column (lG1 and lG2) on a two-player dice scoring
' form. Each handler first checks that it is player one's turn, that no entry has been made this
' turn, that no announcement is active and that the cell below is already filled. It then writes
' the sum of the selected dice that show the cell's face value, and recomputes the column total
' and the grand totals. Finally it counts down BrPoteza and either ends the game through GameOver2
' or records the move with AddPotez2 and passes the turn to the second player.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "Eventi na label-ama-licni stvar..."

    Private Sub lG2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG2.Click
        ' Any runtime error, such as CInt on a non-numeric label, jumps to Err, and that path
        ' still uses up the move.
        On Error GoTo Err

        ' Turn ownership is shown by pct1 being visible, and Upisano blocks a second entry in the
        ' same turn.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub


        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If slNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' lG2 only accepts a value once lG3 below it holds one, so this column is filled from the
        ' bottom upward.
        If lG3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rspns As MsgBoxResult
        ' rspns keeps its default value when no prompt is shown, so only an explicit No answer
        ' stops the entry.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rspns = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rspns = MsgBoxResult.No Then Exit Sub

        Dim Vr As String = "2"
        With lG2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Seeding "0" turns the empty cell numeric. Each die whose Tag equals "2" then
                ' adds 2, so three such dice give 6 and none gives 0.
                .Text = "0"
            End If

            If l1.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l2.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l3.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l4.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l5.Tag = Vr Then .Text = CInt(.Text) + Vr

            SetColor(lG2, "2")
        End With

        ' lZG is rebuilt from all six cells on every entry and skips the empty ones, so repeated
        ' recalculation never double counts.
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG1.Text
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG2.Text
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG3.Text
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG4.Text
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG5.Text
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG6.Text

        ' The eight column totals must all be numeric, because a non-numeric one makes CInt raise
        ' and sends control to Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza holds the entries left. At zero the game ends with both players' totals and
        ' names, and the turn handover is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            ' After the move is recorded, the roll counter resets, throwing is re-enabled, Upisano
            ' locks further entries and the turn passes by swapping the pct1 and pct2 visibility.
            Call sndPlay("upis.wav")
            AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            Exit Sub
        End If
' The error path shows the message and then repeats the normal ending, forcing the cell to "0", so
' a failed entry still counts as a move.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            Call sndPlay("upis.wav")
            AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            lG2.Text = "0"
            Exit Sub
        End If

    End Sub

    Private Sub lG1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG1.Click
        On Error GoTo Err
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub


        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If slNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' lG1 needs lG2 to be filled first, which keeps the bottom-up order.
        If lG2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim rspns As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rspns = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rspns = MsgBoxResult.No Then Exit Sub

        Dim Vr As String = "1"
        With lG1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            If l1.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l2.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l3.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l4.Tag = Vr Then .Text = CInt(.Text) + Vr
            If l5.Tag = Vr Then .Text = CInt(.Text) + Vr

            SetColor(lG1, "1")
        End With

        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG1.Text
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG2.Text
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG3.Text
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG4.Text
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG5.Text
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + lG6.Text

        ' Reaching 60 in the column adds a 30 bonus, so 62 becomes 92.
        If CInt(lZG.Text) >= 60 Then lZG.Text = CInt(lZG.Text) + 30

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' lZ2G is only computed when lGMax, lGMin and lG1 are all filled. It is (max − min) ×
        ' ones, so 28, 8 and 3 give 60, and the bonus makes that 90. It is 0 when min is at least
        ' max or when lG1 is "0".
        If lGMax.Text <> "" And lGMin.Text <> "" And lG1.Text <> "" Then
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                lZ2G.Text = "0"
            Else
                If lG1.Text = "0" Then
                    lZ2G.Text = "0"
                Else
                    lZ2G.Text = CInt((CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text))
                    If CInt(lZ2G.Text) >= 60 Then lZ2G.Text = CInt(lZ2G.Text) + 30
                End If
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            Call sndPlay("upis.wav")
            ' Unlike the lG2 handler, this call passes lZ2G, lZbir2 and lZ2G's text with the flags
            ' reversed, because writing ones also changes the second column.
            AddPotez2(Me, sender, lZG, lZbir1, lZBIR, True, False, lZ2G, lZbir2, lZ2G.Text, True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            Exit Sub
        End If
' Same fallback as in lG2_Click: the move is consumed, the turn passes and lG1 is set to "0".
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            Call sndPlay("upis.wav")
            AddPotez2(Me, sender, lZG, lZbir1, lZBIR, True, False, lZ2G, lZbir2, lZ2G.Text, True)
            lBacanje.Text = 0 : cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            lG1.Text = "0"
            Exit Sub
        End If

    End Sub

#End Region

End Class
