' Handles clicks on two scoring cells of the second player's l1GD column, which take the place
' values 4 and 3. Each handler runs the same sequence. It rejects the click unless it is this
' player's turn, nothing has been written yet, no announcement is active and the cell below is
' already filled. It then scores the selected dice and rebuilds the column, section and grand
' totals. Finally it counts down BrPoteza and either ends the game or passes the turn by swapping
' the visibility of pct2 and pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' pct2.Visible acts as the turn flag for this player.
    ''' </summary>
    Private Sub l1GD4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GD4.Click
        On Error GoTo Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf l1GD5.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            If MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        Dim vStr As String

        vStr = "4"
        With l1GD4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            ' Tags are compared as strings with "4". For example, tags "4", "4", "2", "", "4" give
            ' 0+4+4+4 = 12.
            .Text = "0"
            If l1.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l2.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l3.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l4.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l5.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            SetColor(l1GD4, "4")
        End With
        ' The total is rebuilt from scratch rather than incremented. Empty cells are skipped
        ' because CInt("") would raise an error and jump to Err.
        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)
        ' All eight section labels must already hold numbers. An empty one makes CInt fail and
        ' control goes to Err.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the writes left. When it reaches zero, GameOver2 receives both totals
        ' and player names, and the turn handover below is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano makes the guard above reject any second write in this turn.
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' After reporting the error, the handler still uses up the move and hands over the turn, but
' without recomputing totals. The cell is forced to "0" only at the end, and only if the game did
' not end.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' A "0" here keeps the cell marked as filled, so it cannot be clicked again.
        l1GD4.Text = "0"
    End Sub

    ''' <summary>
    ''' Mirrors l1GD4_Click but scores dice tagged "3" and requires l1GD4 to be filled first.
    ''' </summary>
    Private Sub l1GD3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GD3.Click
        On Error GoTo Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf l1GD4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            If MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        End If
        Dim vStr As String

        vStr = "3"
        With l1GD3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
            .Text = "0"
            ' For example, tags "3", "1", "3", "3", "6" give 0+3+3+3 = 9.
            If l1.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l2.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l3.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l4.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            If l5.Tag = vStr Then .Text = CInt(.Text) + CInt(vStr)
            SetColor(l1GD3, "3")
        End With
        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' As in the handler above, an error still consumes the move and passes the turn, and the cell is
' set to "0" last.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1GD3.Text = "0"
    End Sub

End Class
