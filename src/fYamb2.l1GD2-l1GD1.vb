' Records player two's score in the ones and twos rows of a column that fills from the bottom up,
' then rebuilds that column's section sums and player two's grand total. Each click handler first
' checks that player two is on turn (pct2 visible), that nothing was written yet this turn, that
' no announcement is pending, that the field below is filled and that this field is empty. It then
' adds the selected dice whose Tag equals the row value. After the totals it counts down the
' remaining moves and ends the game at zero; otherwise it logs the move through AddPotez2, resets
' the throw counter and passes the turn to player one by swapping pct2 and pct1. On a runtime
' error the same end-of-turn steps run and the field is set to "0".
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    'CIFRE
    Private Sub l1GD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD2.Click
        ' Any runtime error jumps to Ending, which still uses up the move and passes the turn.
        On Error GoTo Ending
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        ' The column fills upward, so the twos field opens only after the threes field below it
        ' has a value.
        If l1GD3.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If
        Dim msgRez As MsgBoxResult
        ' An empty Tag on every die means no die is selected, and only then is the Yes/No prompt
        ' shown.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msgRez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", vbYesNo)
        End If
        ' When no prompt was shown, msgRez keeps its default value, which is not No, so the write
        ' goes ahead.
        If msgRez = MsgBoxResult.No Then Exit Sub
        Dim txt As String = "2"
        With l1GD2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", vbInformation)
                Exit Sub
            Else
                ' Starting from "0" means a roll without twos still scores 0 and marks the field
                ' as used.
                .Text = "0"
            End If
            ' Each selected die whose Tag is "2" adds 2, so tags "2", "2", "5", "", "2" give 6.
            If l1.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l2.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l3.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l4.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l5.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            SetColor(l1GD2, "2")
        End With
        'ZBIR Gornjeg dela
        l1ZGD.Text = "0"
        ' Empty fields are skipped, because CInt on an empty string would raise an error and
        ' divert to Ending.
        If l1GD1.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        End If
        If l1GD2.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        End If
        If l1GD3.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        End If
        If l1GD4.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        End If
        If l1GD5.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        End If
        If l1GD6.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)
        End If
        'Zbir Iznad
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' Player two's grand total is the sum of the three section totals.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the writes left in the game. At zero the game ends with both players'
        ' totals, and the turn handoff below is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Only the upper sum changes for the twos row, so the lower-section label arguments are
        ' Nothing.
        Call AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' The throw counter is reset and throwing is re-enabled. Upisano then blocks a second
        ' write in the same turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Swapping the two pictures hands the turn to player one, and the pct2 check at the top
        ' reads that swap.
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Ending:
        ' The error path repeats the end-of-turn steps, so a failed write still consumes a move.
        MsgBox(Err.Description, vbCritical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The field is forced to "0" so it counts as filled and the ones field above it can open.
        l1GD2.Text = "0"
    End Sub
    Private Sub l1GD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD1.Click
        On Error GoTo Ending
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", vbExclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        ' The ones field needs the twos field filled first, which makes it the last upper field of
        ' this column.
        If l1GD2.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If
        Dim msgRez As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msgRez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", vbYesNo)
        End If
        If msgRez = MsgBoxResult.No Then Exit Sub
        Dim txt As String = "1"
        With l1GD1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", vbInformation)
                Exit Sub
            Else
                .Text = "0"
            End If
            If l1.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l2.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l3.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l4.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            If l5.Tag = txt Then .Text = CInt(.Text) + CInt(txt)
            SetColor(l1GD1, "1")
        End With
        'ZBIR Gornjeg dela
        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        End If
        If l1GD2.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        End If
        If l1GD3.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        End If
        If l1GD4.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        End If
        If l1GD5.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        End If
        If l1GD6.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)
        End If
        ' Upper bonus: a sum of at least 60 gets 30 added, so 62 becomes 92.
        If CInt(l1ZGD.Text) >= 60 Then l1ZGD.Text = CInt(l1ZGD.Text) + 30
        'Zbir Iznad
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        '_______________________DONJI DEO
        If l1GDMax.Text <> "" And l1GDMin.Text <> "" And l1GD1.Text <> "" Then
            ' A Min equal to or above Max scores 0, and so does a ones field of 0.
            If CInt(l1GDMin.Text) >= CInt(l1GDMax.Text) Then
                l1Z2GD.Text = "0"
            ElseIf l1GD1.Text = "0" Then
                l1Z2GD.Text = "0"
            Else
                ' The score is the Max minus Min difference times the ones value. For example, Max
                ' 27, Min 8 and four ones give 19 × 4 = 76, and the bonus makes it 106.
                l1Z2GD.Text = (CInt(l1GDMax.Text) - CInt(l1GDMin.Text)) * CInt(l1GD1.Text)
                If CInt(l1Z2GD.Text) >= 60 Then l1Z2GD.Text = CInt(l1Z2GD.Text) + 30
            End If
        End If
        'Z2 Zbir Donjeg dela
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The ones row also feeds the lower section, so its labels and the new l1Z2GD value are
        ' passed along.
        Call AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, True, False, l1Z2GD, l1Zbir2, l1Z2GD.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Ending:
        MsgBox(Err.Description, vbCritical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, True, False, l1Z2GD, l1Zbir2, l1Z2GD.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The field is forced to "0" so a failed write still leaves the ones field marked as
        ' filled.
        l1GD1.Text = "0"
    End Sub

End Class
