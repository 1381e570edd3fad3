' Handles clicks on the last two cells of the second player's l1DG column, where cells fill in
' order and each opens only after the cell above it holds a value. A click passes the turn and
' state guards, scores the selected dice that match the cell's face value, then rebuilds the
' column subtotal l1ZDG, the block sum l1Zbir1 and the grand total l1ZBIR. Each entry uses up one
' of the BrPoteza remaining moves, and the last one ends the game through GameOver2. Otherwise the
' move is logged by AddPotez2 and the turn passes to the other player by swapping pct2 and pct1.
' The two handlers differ only in the face value and the cells they check and fill.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1DG5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG5.Click
        Dim Odg As MsgBoxResult
        ' Any runtime error jumps to l0, which still uses up the move and hands over the turn.
        On Error GoTo l0
        ' pct2 being visible means it is this player's turn. Upisano blocks a second entry in the
        ' same turn, and either announcement flag blocks writing here.
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell only opens once l1DG4 holds a value.
        If l1DG4.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' Odg is only asked when no die has a Tag. Otherwise it keeps its default zero, which is
        ' not No, so the entry goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Odg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If Odg = MsgBoxResult.No Then Exit Sub

        Dim broj As String = "5"
        With l1DG5
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Sums every die whose Tag equals broj: tags 5, 5, 2, 5, 6 give 15, and with no
            ' matching die the cell stays 0.
            If l1.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l2.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l3.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l4.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l5.Tag = broj Then .Text = CInt(.Text) + CInt(broj)

            SetColor(l1DG5, "5")
        End With

        ' Rebuilds the subtotal from scratch, so empty cells add nothing.
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        ' The 30-point bonus is only added once all six cells are filled and they sum to at least
        ' 60, so a sum of 63 becomes 93.
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And l1DG5.Text <> "" And l1DG6.Text <> "" Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If

        ' Each CInt here needs its subtotal label to hold a number, and an empty label raises an
        ' error that lands in l0.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the entries left in the game, and at zero the game ends with both
        ' players' totals.
        BrPoteza = (BrPoteza) - (1)
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' Before the pictures swap, the move is recorded, the throw counter is reset, throwing
            ' is re-enabled and Upisano is set.
            AddPotez2(Me, CType(sender, System.Windows.Forms.Label), l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
' On the error path the message is shown but the move still counts, and if the game goes on the
' cell is forced to "0" so it reads as filled.
l0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = (BrPoteza) - (1)
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, CType(sender, System.Windows.Forms.Label), l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
            l1DG5.Text = "0"
        End If
    End Sub

    Private Sub l1DG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG6.Click
        Dim Odg As MsgBoxResult
        On Error GoTo l0
        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Opens only after l1DG5 has a value, so this is the last cell in the column order.
        If l1DG5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then Odg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If Odg = MsgBoxResult.No Then Exit Sub

        Dim broj As String = "6"
        With l1DG6
            ' A filled cell is rejected before anything changes.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l2.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l3.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l4.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l5.Tag = broj Then .Text = CInt(.Text) + CInt(broj)

            SetColor(l1DG6, "6")
        End With

        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And l1DG5.Text <> "" And l1DG6.Text <> "" Then
            ' Filling this last cell is what can complete the column and trigger the 60-point
            ' check.
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = (BrPoteza) - (1)
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, CType(sender, System.Windows.Forms.Label), l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
        End If
        Exit Sub
' Same fallback as for l1DG5, but it zeroes l1DG6.
l0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = (BrPoteza) - (1)
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, CType(sender, System.Windows.Forms.Label), l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            pct2.Visible = False
            pct1.Visible = True
            l1DG6.Text = "0"
        End If
    End Sub
End Class
