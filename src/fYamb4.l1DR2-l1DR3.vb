' Writes a score into one of two cells of the l1 column when its cell is clicked, then rebuilds
' the column and grand totals. A click is accepted only if pct2 is visible, Upisano and Najava are
' off, Dirigovano is on and the clicked cell reads "D". The cell value is its face value times the
' number of dice whose Tag matches that face. The totals are rebuilt from the other total labels.
' Each write counts down the shared BrPoteza and then either ends the game through GameOver4 or
' resets the dice and hands the turn to the pct1 side.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region



    ''' <summary>
    ''' Writes a face-2 score into l1DR2. The guards run in a fixed order, so only the first failing
    ''' condition shows its message, and each guard returns before any label changes.
    ''' </summary>
    Private Sub l1DR2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DR2.Click
        Dim resp As MsgBoxResult

        ' Any runtime error after this point jumps to err_l1DR2_Click, which still uses up the
        ' move. This includes CInt on a total label that is not numeric.
        On Error GoTo err_l1DR2_Click
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Dirigovano And l1DR2.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Confirmation is asked only when no die has a Tag. Otherwise resp keeps its default
        ' value, which is not No, so the next line lets the write go ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
            resp = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If resp = MsgBoxResult.No Then Exit Sub
        ' s is both the face being matched and the amount added per match. If l1.Tag and l4.Tag
        ' are "2" and the rest differ, the cell becomes 0 + 2 + 2 = 4; with no match it stays "0".
        Dim s As String = "2"
        With l1DR2
            .Text = "0"

            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
        End With

        ' l1ZSN is rebuilt from zero over all six cells and skips empty ones, so running it again
        ' never counts a cell twice.
        l1ZSN.Text = "0"
        If l1DR1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR1.Text)
        If l1DR2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR2.Text)
        If l1DR3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR3.Text)
        If l1DR4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR4.Text)
        If l1DR5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR5.Text)
        If l1DR6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR6.Text)
        ' The 30-point bonus applies only when all six cells are filled and their sum is at least
        ' 60. A sum of 62 becomes 92, 58 stays 58, and an incomplete column gets no bonus.
        If l1DR1.Text <> "" And l1DR2.Text <> "" And l1DR3.Text <> "" And l1DR4.Text <> "" And l1DR5.Text <> "" And l1DR6.Text <> "" Then
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If

        ' Every label read here must hold a number, or CInt throws into the handler.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' When BrPoteza reaches zero, the game ends with both grand totals and both player names,
        ' and the reset below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' Clears the directed state and, further down, the dice, so the next turn starts with
            ' no selection. Setting Upisano true makes the guard at the top refuse any further
            ' write while it stays true.
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR2.ForeColor = Color.Yellow
            SetColor(l1DR2, "2")
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' Hands the turn to the pct1 side, so the pct2 check at the top now rejects clicks
            ' here.
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"

            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            ' With two writes left and CheckDirigovana() true, the turn comes straight back to the
            ' pct2 side, and a message says so.
            If BrPoteza = 2 And CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Keeps the normal path from falling into the error handler.
        Exit Sub
err_l1DR2_Click:
        ' After showing the error text, the handler still counts the move and does the same
        ' hand-over without calling SetColor. If the game ends it exits; otherwise it finishes by
        ' setting l1DR2 to "0".
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR2.ForeColor = Color.Yellow
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            If BrPoteza = 2 And CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        l1DR2.Text = "0"
    End Sub


    ''' <summary>
    ''' Writes a face-3 score into l1DR3. It uses the same guard order, totals and hand-over as
    ''' l1DR2.
    ''' </summary>
    Private Sub l1DR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DR3.Click
        Dim resp As MsgBoxResult
        On Error GoTo err_l1DR3_Click
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Dirigovano And l1DR3.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' If the player confirms with no dice tagged, the cell ends up "0", because no Tag can
        ' match.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
            resp = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If resp = MsgBoxResult.No Then Exit Sub
        ' Each die tagged "3" adds 3, so three such dice give 9 and all five give 15.
        Dim s As String = "3"
        With l1DR3
            .Text = "0"

            If l1.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l2.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l3.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l4.Tag = s Then .Text = CInt(.Text) + CInt(s)
            If l5.Tag = s Then .Text = CInt(.Text) + CInt(s)
        End With

        ' The l1DR3 value written just above is already included here, so the totals reflect this
        ' write.
        l1ZSN.Text = "0"
        If l1DR1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR1.Text)
        If l1DR2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR2.Text)
        If l1DR3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR3.Text)
        If l1DR4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR4.Text)
        If l1DR5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR5.Text)
        If l1DR6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR6.Text)
        ' Only an empty cell counts as unfilled. A written "0" counts as filled and can still let
        ' the bonus apply.
        If l1DR1.Text <> "" And l1DR2.Text <> "" And l1DR3.Text <> "" And l1DR4.Text <> "" And l1DR5.Text <> "" And l1DR6.Text <> "" Then
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' Both handlers count down this one shared counter, so a write in either cell brings the
        ' game's end one step closer.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR3.ForeColor = Color.Yellow
            ' SetColor receives the cell and its face value "3", and the error path below skips
            ' this call.
            SetColor(l1DR3, "3")
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"

            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            ' VB's And evaluates both sides, so CheckDirigovana() runs every time this point is
            ' reached, even when BrPoteza is not 2.
            If BrPoteza = 2 And CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
err_l1DR3_Click:
        ' If BrPoteza reaches 0 here, the game ends before l1DR3 is touched. Otherwise the
        ' hand-over runs and l1DR3 is set to "0" at the end.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4((lZBIR.Text), lPlayer.Text, (l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Dirigovano = False
            lDirigovana.Text = "Nema"
            l1DR3.ForeColor = Color.Yellow
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            cboNajava.Text = "Nema"
            cboNajava1.Text = "Nema"
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            If BrPoteza = 2 And CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        l1DR3.Text = "0"
    End Sub

End Class
