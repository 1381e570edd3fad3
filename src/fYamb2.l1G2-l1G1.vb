' Handles clicks on two cells of the second player's upper scoring column, writing the chosen dice
' into the cell and recalculating the totals. Each handler rejects the click if it is not this
' player's turn, something was already written, an announcement is pending, or the neighbouring
' cell (l1G3 for l1G2, l1G2 for l1G1) is still empty. It then sums the dice whose Tag matches the
' cell's face value, rebuilds l1ZG and the grand totals, and decrements BrPoteza. It then either
' ends the game or records the move with AddPotez2 and passes the turn by swapping pct2 and pct1.
' Upisano, Najava, SlNajava and BrPoteza are state shared with the rest of the form.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1G2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1G2.Click
        ' Any runtime error, such as CInt on a non-numeric label, jumps to Err1, which still
        ' completes the move.
        On Error GoTo Err1
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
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
        ' Cells in this column are filled in order, so l1G2 opens only once l1G3 holds a value.
        If l1G3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim odg As MsgBoxResult
        ' odg is set only when no die is selected; otherwise it keeps its default, which is not
        ' No, so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odg = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim vr1 As String = "2"
        With l1G2
            ' A filled cell is final; an empty one starts at "0" so the additions below have a
            ' number to parse.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else : .Text = "0"
            End If

            ' Each die whose Tag equals "2" adds 2. For example, tags "2","2","","2","" give 6,
            ' and no matching die writes 0.
            If l1.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l2.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l3.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l4.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l5.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            Call SetColor(l1G2, "2")
        End With
        ' l1ZG is rebuilt from every filled cell l1G1..l1G6 rather than adjusted, so empty cells
        ' add nothing.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)

        ' All section total labels must hold numbers, or CInt raises and control goes to Err1.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts remaining moves; at zero the game ends before the move is recorded or
        ' the turn is handed over.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resets the roll counter and re-enables throwing; Upisano blocks a second write until it
        ' is cleared elsewhere.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Shows the error, then does the same bookkeeping as a normal write, and finally sets the cell to
' "0".
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1G2.Text = "0"

    End Sub
    Private Sub l1G1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1G1.Click
        On Error GoTo Err1
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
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
        ' l1G1 opens only after l1G2 has been filled.
        If l1G2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim odg As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If odg = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim vr1 As String = "1"
        With l1G1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else : .Text = "0"
            End If

            If l1.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l2.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l3.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l4.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            If l5.Tag = vr1 Then .Text = CInt(.Text) + CInt(vr1)
            Call SetColor(l1G1, "1")
        End With
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        ' Once the upper sum reaches 60, 30 is added. For example, 3+8+12+16+20+24 = 83 becomes
        ' 113.
        If CInt(l1ZG.Text) >= 60 Then l1ZG.Text = CInt(l1ZG.Text) + 30

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        ' The second-section value needs max, min and ones all filled; otherwise l1Z2g keeps its
        ' previous value.
        If l1GMax.Text <> "" And l1GMin.Text <> "" And l1G1.Text <> "" Then
            If CInt(l1GMin.Text) >= CInt(l1GMax.Text) Then
                l1Z2g.Text = "0"
            ElseIf l1G1.Text = "0" Then
                l1Z2g.Text = "0"
            Else
                ' The value is the max-min spread times the ones. For example, (28-9)*3 = 57 gets
                ' no bonus, while four ones give 76, which becomes 106. A min at or above max, or
                ' zero ones, yields 0 instead.
                l1Z2g.Text = (CInt(l1GMax.Text) - CInt(l1GMin.Text)) * CInt(l1G1.Text)
                If CInt(l1Z2g.Text) >= 60 Then l1Z2g.Text = CInt(l1Z2g.Text) + 30
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        ' Unlike the l1G2 call, this one also passes the second-section label, its total and the
        ' value just computed.
        Call AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, True, False, l1Z2g, l1Zbir2, l1Z2g.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, True, False, l1Z2g, l1Zbir2, l1Z2g.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1G1.Text = "0"
    End Sub

End Class
