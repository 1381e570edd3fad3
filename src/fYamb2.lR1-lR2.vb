' Handles clicks on the first two cells of one scoring column in a two-player dice game. Each
' handler writes the sum of the selected dice showing its face into the cell, then rebuilds the
' column total, row totals and grand total. lR1 also recomputes a second-section result from the
' max, min and ones cells. Both then spend one move, end the game when none remain, or record the
' move, reset the roll counter and pass the turn by swapping pct1 and pct2.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR1.Click
        ' Any runtime error in the checks or arithmetic jumps to pErr, which still uses up the
        ' move and hands over the turn.
        On Error GoTo pErr

        ' pct1 being visible marks this player's turn.
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set True after a successful write below, so only one cell can be filled per
        ' turn.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' lBacanje holds the roll count as text, so this cell accepts a value only when exactly
        ' one roll has been made.
        If Not lBacanje.Text = "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A die's Tag holds its face as a string when selected, and is empty otherwise. If the
        ' player answers Yes with nothing selected, the cell scores 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim x = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If x = MsgBoxResult.No Then Exit Sub
        End If

        Dim cis As String = "1"
        With lR1
            ' A filled cell is never overwritten.
            If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Adds the face once per selected die that matches it. For example, tags
            ' "1","1","4","","1" give 3.
            If l1.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l2.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l3.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l4.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l5.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            SetColor(lR1, "1")
        End With
        ' The column total is rebuilt from scratch from all six number cells, skipping empty ones.
        ' For example, 3+8+12+16+20+18=77, which is at least 60, so it becomes 107. The bonus
        ' applies only once all six cells are filled.
        lZR.Text = "0"
        If Not lR1.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If Not lR2.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If Not lR3.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If Not lR4.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If Not lR5.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If Not lR6.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If Not lR1.Text = "" And Not lR2.Text = "" And Not lR3.Text = "" And Not lR4.Text = "" And Not lR5.Text = "" And Not lR6.Text = "" Then
            If CInt(lZR.Text) >= 60 Then
                lZR.Text = CInt(lZR.Text) + 30
            End If
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)


        ' Runs only when max, min and ones are all filled. If min is at least max, or ones is 0,
        ' the result is 0. Otherwise it is (max-min)*ones, plus 30 at 60 or more. For example,
        ' (30-8)*3=66 becomes 96, while (28-9)*3=57 stays 57.
        If Not lRMax.Text = "" And Not lRMin.Text = "" And Not lR1.Text = "" Then
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then
                lZ2R.Text = "0"
            ElseIf lR1.Text = "0" Then
                lZ2R.Text = "0"
            Else
                lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
                If CInt(lZ2R.Text) >= 60 Then
                    lZ2R.Text = CInt(lZ2R.Text) + 30
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' lZbir3 is not changed here and is only read into the grand total.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the remaining moves. At zero, GameOver2 receives both totals and names,
        ' and the turn handover below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' lR1 passes lZ2R and lZbir2 because it can change the second-section result.
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, True, False, lZ2R, lZbir2, lZ2R.Text, True)
        ' Resets the roll count and re-enables the roll button so the next player starts from the
        ' first roll.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub

' Shows the error, then repeats the normal end-of-turn steps so the move is spent and the turn
' still passes.
pErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, True, False, lZ2R, lZbir2, lZ2R.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' After the handover, the cell is set to "0" so it counts as filled.
        lR1.Text = "0"
    End Sub

    ''' <summary>
    ''' Uses the same checks and flow as lR1_Click but counts twos. For example, selected tags
    ''' "2","2","5","2","6" give 6. The second section is not touched.
    ''' </summary>
    Private Sub lR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR2.Click
        On Error GoTo pErr

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Not lBacanje.Text = "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim x = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If x = MsgBoxResult.No Then Exit Sub
        End If

        Dim cis As String = "2"
        With lR2
            If Not .Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l2.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l3.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l4.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            If l5.Tag = cis Then .Text = CInt(.Text) + CInt(cis)
            SetColor(lR2, "2")
        End With
        lZR.Text = "0"
        If Not lR1.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If Not lR2.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If Not lR3.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If Not lR4.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If Not lR5.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If Not lR6.Text = "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If Not lR1.Text = "" And Not lR2.Text = "" And Not lR3.Text = "" And Not lR4.Text = "" And Not lR5.Text = "" And Not lR6.Text = "" Then
            If CInt(lZR.Text) >= 60 Then
                lZR.Text = CInt(lZR.Text) + 30
            End If
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' lZbir2 is read as it stands, since filling the twos cell does not feed the
        ' second-section result.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Passes Nothing and "0" in place of the second-section labels and value that lR1
        ' supplies.
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub

' Mirrors the lR1 fallback, ending by setting lR2 to "0".
pErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lR2.Text = "0"
    End Sub

End Class
