' Handles clicks on three score fields of the first player's sheet: two fields that are scored
' through the ScoreKare and ScoreYamb helpers, and one field that sums the five selected dice.
' Each handler runs the same gate checks (the first player's turn marker is visible, no entry yet
' this turn, the announcement flags allow this field, the field is empty) and then writes the
' score. It then recomputes the column and grand totals from the labels' text and ends the turn.
' The shared state Najava, SlNajava, Upisano, BrPoteza and RightButton must stay consistent across
' these handlers, because each one reads and resets them.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ScoreKare result into this field, adds it to the lZ3N column total, and hands the
    ''' turn to the second player unless this was the last move.
    ''' </summary>
    Private Sub lNKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNKare.Click
        On Error GoTo Error1

        Dim msgBtn As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' While RightButton is set, the click does nothing except clear the flag, so the next
        ' click is handled normally.
        If Not RightButton = True Then
            If SlNajava = True Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Without an announcement (Najava), this field can only be written when lBacanje reads
            ' "1". With an announcement, the field must still show "N", which marks it as the
            ' announced target.
            If Najava = False And lBacanje.Text <> "1" Then
                MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Najava = True And lNKare.Text <> "N" Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' An empty field or one showing "N" is writable. Any other text counts as already
            ' scored.
            If lNKare.Text <> "" And lNKare.Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The prompt appears only when none of the five dice is selected. msgBtn otherwise
            ' keeps its default value, so only an explicit No answer cancels the entry.
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                msgBtn = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            End If
            If msgBtn = MsgBoxResult.No Then
                Exit Sub
            End If
            lNKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
            lNKare.ForeColor = Color.Yellow
            SetColor(lNKare, "Kare")
            ' The label text is converted with CInt. A non-numeric value jumps to Error1, which
            ' still ends the turn.
            lZ3N.Text = CInt(lZ3N.Text) + CInt(lNKare.Text)

            ' lZbir3 is rebuilt from all eight of its column labels rather than adjusted, so every
            ' one of them must hold a number. lZBIR then sums the three block totals.
            lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            ' Each entry uses up one move. When BrPoteza reaches zero, GameOver2 receives both
            ' players' totals and names, and none of the turn-reset steps below run.
            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
                ' Resets the throw counter, clears the announcement, marks the entry as made, and
                ' swaps the turn markers so that only the second player's handlers pass the first
                ' check.
                lBacanje.Text = 0
                cBacaj.Enabled = True
                Najava = False
                Upisano = True
                OcistiSvaPolja()
                pct1.Visible = False
                pct2.Visible = True
            End If

        Else


            RightButton = False


        End If
        Exit Sub
' Any runtime error still consumes the move and passes the turn, with this field forced to "0".
' The lZ3N, lZbir3 and lZBIR totals are not recomputed on this path.
Error1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            lNKare.Text = "0"
            lNKare.ForeColor = Color.Yellow

        End If

    End Sub

    ''' <summary>
    ''' Same flow as lNKare_Click, scored by ScoreYamb. Here the confirmation appears whenever any
    ''' one of the five dice is unselected, not only when all five are.
    ''' </summary>
    Private Sub lNYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNYamb.Click
        On Error GoTo Error1

        Dim msgBtn As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not RightButton = True Then
            If SlNajava = True Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Najava = False And lBacanje.Text <> "1" Then
                MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            ElseIf Najava = True And lNYamb.Text <> "N" Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If lNYamb.Text <> "" And lNYamb.Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
                msgBtn = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
            End If
            If msgBtn = MsgBoxResult.No Then
                Exit Sub
            End If
            lNYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
            lNYamb.ForeColor = Color.Yellow
            SetColor(lNYamb, "Yamb")
            lZ3N.Text = CInt(lZ3N.Text) + CInt(lNYamb.Text)

            lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
                lBacanje.Text = 0
                cBacaj.Enabled = True
                Najava = False
                Upisano = True
                OcistiSvaPolja()
                pct1.Visible = False
                pct2.Visible = True
            End If

        Else


            RightButton = False


        End If
        Exit Sub
Error1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Najava = False
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            lNYamb.Text = "0"
            lNYamb.ForeColor = Color.Yellow

        End If

    End Sub

    ''' <summary>
    ''' Writes the sum of the five selected dice into lSNMax. If lSNMin and lSN1 are also filled, it
    ''' derives the lZ2SN column score, then ends the turn.
    ''' </summary>
    Private Sub lSNMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNMax.Click
        On Error GoTo Error1

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Not RightButton = True Then
            ' This field uses the reverse gate of the two handlers above. It is rejected when a
            ' single field is announced (Najava), and needs SlNajava unless lBacanje reads "1".
            If Najava = True Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If SlNajava = False And lBacanje.Text <> "1" Then
                MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
                Exit Sub
            ElseIf lSNMax.Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' All five dice must be selected, with no confirmation offered. Example: 6, 6, 5, 6, 5
            ' writes 28.
            If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
                MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
                Exit Sub
            End If

            lSNMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

            SetColor(lSNMax, "Max")
            ' lZ2SN is only calculated once all three related fields hold values. Until then it
            ' keeps its previous text, which the lZbir2 sum below still reads.
            If lSNMax.Text <> "" And lSNMin.Text <> "" And lSN1.Text <> "" Then
                ' A Min equal to or above Max, or an lSN1 of "0", scores zero.
                If CInt(lSNMin.Text) >= CInt(lSNMax.Text) Then
                    lZ2SN.Text = "0"
                Else
                    If lSN1.Text = "0" Then
                        lZ2SN.Text = "0"
                    Else

                        ' The difference is multiplied by lSN1, and 30 is added when the product
                        ' reaches 60. Max 28, Min 10, lSN1 4 gives 18 × 4 = 72, plus 30 = 102. Max
                        ' 25, Min 12, lSN1 3 gives 39 with no bonus.
                        lZ2SN.Text = (CInt(lSNMax.Text) - CInt(lSNMin.Text)) * CInt(lSN1.Text)
                        If CInt(lZ2SN.Text) >= 60 Then
                            lZ2SN.Text = CInt(lZ2SN.Text) + 30
                        End If
                    End If
                End If
            End If
            lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            BrPoteza = BrPoteza - 1
            If BrPoteza = 0 Then
                GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Else
                sndPlay("upis.wav")
                AddPotez2(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
                lBacanje.Text = 0
                cBacaj.Enabled = True
                ' Hides SN and clears SlNajava, ending the column announcement along with the
                ' turn.
                SN.Visible = False
                SlNajava = False
                Upisano = True
                OcistiSvaPolja()
                pct1.Visible = False
                pct2.Visible = True
            End If

        Else
            RightButton = False

        End If
        Exit Sub
' On error, the move is consumed and the turn passes with lSNMax set to "0". lZ2SN and the sums
' keep whatever values they reached before the failure.
Error1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
            lSNMax.Text = "0"

        End If

    End Sub


End Class
