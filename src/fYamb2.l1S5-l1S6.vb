' Two click handlers, one for the l1S5 cell and one for the l1S6 cell, record a score when pct2 is
' visible, which is how the turn is signalled. Each handler checks the turn and entry flags, then
' sums the dice whose Tag matches the cell's face. It then rebuilds the l1ZS subtotal with its
' bonus and carries it into l1Zbir1 and l1ZBIR. Each handler shares the Upisano, Najava, SlNajava
' and BrPoteza state with the rest of the game, and ends the game through GameOver2 when BrPoteza
' hits zero. Otherwise it records the move with AddPotez2 and hands the turn to pct1.
Imports IxriDor.mMain
Imports IxriDor.mPonistiUpis

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the fives: every die whose Tag is "5" adds 5 to the cell.
    ''' </summary>
    Private Sub l1S5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S5.Click
        On Error GoTo ErrorHandler
        Dim a As MsgBoxResult
        ' The guards are checked in order: wrong turn, an entry already made this turn, then
        ' either announcement flag. The first match exits without changing anything.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The question is asked only when no die is selected. Otherwise a keeps its default value,
        ' which is not vbNo, so the next check lets execution continue.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = vbNo Then Exit Sub
        Dim Vrz As String
        Vrz = "5"
        With l1S5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Seeding the cell with 0 makes CInt work in the sums and gives 0 when no die
                ' matches. For example, Tags 5,5,2,5,1 give 15.
                .Text = 0
            End If
            If l1.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l2.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l3.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l4.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l5.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            SetColor(l1S5, "5")
        End With
        ' l1ZS is recomputed from all six cells rather than incremented, so filling the cells in
        ' any order gives the same subtotal.
        l1ZS.Text = 0
        If l1S1.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        End If
        If l1S2.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        End If
        If l1S3.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        End If
        If l1S4.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        End If
        If l1S5.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        End If
        If l1S6.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)
        End If
        ' The 30-point bonus applies only once all six cells are filled and the sum is at least
        ' 60. For example, 3,8,9,16,20,18 sum to 74, which becomes 104.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CInt(l1ZS.Text) + 30
        End If
        ' Every one of these totals must hold numeric text, or CInt raises an error and control
        ' jumps to ErrorHandler.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' The counter drops before the test, so the entry that brings it to 0 ends the game and
        ' skips the turn handover below.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        ' The throw count is reset and cBacaj is re-enabled. Upisano is set so a second click this
        ' turn is refused by the guard above. Then the pct pictures are swapped so the other
        ' player's clicks are accepted.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Any runtime error, such as non-numeric Text in a CInt, lands here. The move is still consumed:
' the counter, game-over check and handover run as in the normal path.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The cell is set to 0 last, so it is no longer empty and later clicks report it as
        ' filled. The totals are not recomputed here.
        l1S5.Text = 0
    End Sub

    ''' <summary>
    ''' Scores the sixes with the same steps as l1S5_Click, matching Tag "6" and adding 6 per die.
    ''' For example, Tags 6,6,6,3,1 give 18.
    ''' </summary>
    Private Sub l1S6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S6.Click
        On Error GoTo ErrorHandler
        Dim a As MsgBoxResult
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = vbNo Then Exit Sub
        Dim Vrz As String
        ' Vrz is compared as text against each Tag and converted with CInt only when it is added.
        Vrz = "6"
        With l1S6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = 0
            End If
            If l1.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l2.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l3.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l4.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            If l5.Tag = Vrz Then
                .Text = CInt(.Text) + CInt(Vrz)
            End If
            SetColor(l1S6, "6")
        End With
        l1ZS.Text = 0
        If l1S1.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        End If
        If l1S2.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        End If
        If l1S3.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        End If
        If l1S4.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        End If
        If l1S5.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        End If
        If l1S6.Text <> "" Then
            l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)
        End If
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            ' Filling l1S6 can complete the column, so this is often where the bonus first
            ' applies.
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CInt(l1ZS.Text) + 30
        End If
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' This handler mirrors the l1S5 one: it consumes the move even after an error.
ErrorHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in l1S5_Click, forcing 0 marks the cell as used, while l1ZS keeps whatever value it
        ' held before the error.
        l1S6.Text = 0
    End Sub

End Class
