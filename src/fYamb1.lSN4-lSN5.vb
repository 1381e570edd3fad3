' Two click handlers write a score into cell lSN4 or lSN5 and then recompute the running totals.
' Each handler first runs guard checks in a fixed order and leaves at the first one that fails. It
' then adds the face value once for every die whose Tag equals that face, rebuilds lZSN from the
' six cells lSN1 to lSN6, and rolls the result up into lZbir1 and lZBIR. The handlers share the
' form flags Upisano, RightButton, Najava and SlNajava and the counter BrPoteza. A finished write
' either calls GameOver or records the move with mPonistiUpis.AddPotez1 and resets the form for
' the next throw.
Partial Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lSN4_Click(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles lSN4.Click
        ' Any runtime error, such as CInt on text that is not a number, jumps to onError, which
        ' still finishes the move.
        On Error GoTo onError
        ' Upisano is set True at the end of every write, so a second click in the same turn is
        ' refused here.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            ' A pending RightButton flag uses up this one click without writing anything, so the
            ' next click goes on normally.
            If RightButton = True Then
                RightButton = False
                Exit Sub
            End If
            If Najava = True Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Unless SlNajava is set, a write is accepted only while lBacanje shows "1".
            If SlNajava = False And lBacanje.Text <> "1" Then
                MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' A filled cell is refused whether or not the column was announced.
            If lSN4.Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim Rez As MsgBoxResult
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If Rez = MsgBoxResult.No Then Exit Sub

            ' The face is kept as a string because the die Tags are compared as text.
            Dim Tr As String = "4"

            With lSN4
                ' Starting from "0" means a cell with no matching die still gets 0 and counts as
                ' filled. Example: Tags 4, 4, 2, 4 and "" give 12.
                .Text = "0"

                If l1.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l2.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l3.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l4.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l5.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)

                SetColor(lSN4, "4")
            End With

            ' lZSN is rebuilt from scratch on every write, and empty cells are skipped so that
            ' CInt never sees "".
            lZSN.Text = "0"
            If lSN1.Text <> "" Then
                lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
            End If
            If lSN2.Text <> "" Then
                lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
            End If
            If lSN3.Text <> "" Then
                lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
            End If
            If lSN4.Text <> "" Then
                lZSN.Text = (CInt(lZSN.Text) + CInt(lSN4.Text))
            End If
            If lSN5.Text <> "" Then
                lZSN.Text = (CInt(lZSN.Text) + CInt(lSN5.Text))
            End If
            If lSN6.Text <> "" Then
                lZSN.Text = (CInt(lZSN.Text) + CInt(lSN6.Text))
            End If

            ' The bonus needs all six cells filled. Example: 3+8+12+16+20+24 = 83, which is at
            ' least 60, so lZSN becomes 113.
            If lSN1.Text <> "" And _
                lSN2.Text <> "" And _
                lSN3.Text <> "" And _
                lSN4.Text <> "" And _
                lSN5.Text <> "" And _
                lSN6.Text <> "" Then
                If CInt(lZSN.Text) >= 60 Then
                    lZSN.Text = CInt(lZSN.Text) + 30
                End If
            End If

            ' Every column total named here must hold integer text, because CInt("") throws and
            ' sends control to onError.
            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + _
                               CInt(lZGD.Text) + CInt(lZDG.Text) + _
                               CInt(lZG.Text) + CInt(lZR.Text) + _
                               CInt(lZSN.Text) + CInt(lZN.Text)
            ' The grand total is the sum of the three column totals.
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
            ' BrPoteza counts the writes that remain. At zero, GameOver runs and the handler exits
            ' before the per-turn reset.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver(CInt(lZBIR.Text), lPlayer.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")
                ' Passes the form, the clicked label and the three totals this write changed.
                mPonistiUpis.AddPotez1(Me, sender, lZSN, _
                                        lZbir1, lZBIR, False, _
                                        True, Nothing, _
                                        Nothing, "0", _
                                        True)
            End If


            ' Prepares the next turn: the throw display goes back to 0, cBacaj is enabled again,
            ' SN is hidden and SlNajava is cleared. Upisano blocks further writes.
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True

            OcistiSvaPolja()
            Exit Sub
' After showing the error text, the same end-of-move steps as a normal write run, and the cell is
' then forced to "0".
onError:    MsgBox(Err.Description, MsgBoxStyle.Critical)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver(CInt(lZBIR.Text), lPlayer.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")
                mPonistiUpis.AddPotez1(Me, sender, lZSN, _
                                        lZbir1, lZBIR, False, _
                                        True, Nothing, _
                                        Nothing, "0", _
                                        True)
            End If
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            ' Setting "0" here makes the cell count as filled in later guard checks and sums.
            With lSN4
                .Text = "0"
            End With
        End If
    End Sub

    ''' <summary>
    ''' Mirrors lSN4_Click step for step. The only differences are the target cell lSN5 and the face
    ''' "5".
    ''' </summary>
    Private Sub lSN5_Click(ByVal sender As Object, _
                           ByVal e As System.EventArgs) Handles lSN5.Click
        On Error GoTo onError
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If RightButton = True Then
                RightButton = False
                Exit Sub
            End If
            If Najava = True Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Same guard as in lSN4_Click: without SlNajava, only a lBacanje value of "1" allows
            ' the write.
            If SlNajava = False And lBacanje.Text <> "1" Then
                MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
                Exit Sub
            End If

            If lSN5.Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim Rez As MsgBoxResult
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Rez = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If Rez = MsgBoxResult.No Then Exit Sub

            ' Example: Tags 5, 5, 5, "" and 1 give 15.
            Dim Tr As String = "5"

            With lSN5
                .Text = "0"

                If l1.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l2.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l3.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l4.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)
                If l5.Tag = Tr Then .Text = CInt(.Text) + CInt(Tr)

                SetColor(lSN5, "5")
            End With

            ' Recomputed from all six cells so the new lSN5 value is included.
            lZSN.Text = "0"
            If lSN1.Text <> "" Then
                lZSN.Text = CInt(lZSN.Text) + CInt(lSN1.Text)
            End If
            If lSN2.Text <> "" Then
                lZSN.Text = CInt(lZSN.Text) + CInt(lSN2.Text)
            End If
            If lSN3.Text <> "" Then
                lZSN.Text = CInt(lZSN.Text) + CInt(lSN3.Text)
            End If
            If lSN4.Text <> "" Then
                lZSN.Text = (CInt(lZSN.Text) + CInt(lSN4.Text))
            End If
            If lSN5.Text <> "" Then
                lZSN.Text = (CInt(lZSN.Text) + CInt(lSN5.Text))
            End If
            If lSN6.Text <> "" Then
                lZSN.Text = (CInt(lZSN.Text) + CInt(lSN6.Text))
            End If

            If lSN1.Text <> "" And _
                lSN2.Text <> "" And _
                lSN3.Text <> "" And _
                lSN4.Text <> "" And _
                lSN5.Text <> "" And _
                lSN6.Text <> "" Then
                ' The 30-point bonus applies only once every cell is filled and their sum reaches
                ' 60.
                If CInt(lZSN.Text) >= 60 Then
                    lZSN.Text = CInt(lZSN.Text) + 30
                End If
            End If

            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + _
                               CInt(lZGD.Text) + CInt(lZDG.Text) + _
                               CInt(lZG.Text) + CInt(lZR.Text) + _
                               CInt(lZSN.Text) + CInt(lZN.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
            ' Uses the same end-of-game rule as lSN4_Click.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver(CInt(lZBIR.Text), lPlayer.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")
                mPonistiUpis.AddPotez1(Me, sender, lZSN, _
                                        lZbir1, lZBIR, False, _
                                        True, Nothing, _
                                        Nothing, "0", _
                                        True)
            End If


            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True

            OcistiSvaPolja()
            Exit Sub
' Same recovery as in lSN4_Click: the move is counted and recorded, and the turn is reset.
onError:    MsgBox(Err.Description, MsgBoxStyle.Critical)
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver(CInt(lZBIR.Text), lPlayer.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")
                mPonistiUpis.AddPotez1(Me, sender, lZSN, _
                                        lZbir1, lZBIR, False, _
                                        True, Nothing, _
                                        Nothing, "0", _
                                        True)
            End If
            lBacanje.Text = 0
            cBacaj.Enabled = True
            SN.Visible = False
            SlNajava = False
            Upisano = True
            OcistiSvaPolja()
            ' Forces lSN5 to "0" so the cell counts as filled after an error.
            With lSN5
                .Text = "0"
            End With
        End If
    End Sub

End Class
