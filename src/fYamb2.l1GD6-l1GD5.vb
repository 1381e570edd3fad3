' Handles clicks on two cells of the second player's GD column, writing a dice score into the
' clicked cell and then passing the turn back. Each handler rejects the click unless it is this
' player's turn, nothing has been written yet this turn, no announcement is pending, the preceding
' cell is filled and the target cell is empty. The score is the sum of the dice whose Tag equals
' the cell's face value. The handler then recomputes l1ZGD, l1Zbir1 and l1ZBIR. Each write
' decrements BrPoteza, and the game ends through GameOver2 when it reaches zero; otherwise the
' handler plays a sound, records the move with AddPotez2 and swaps pct2 for pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column order is enforced through the cell before it: the 6 cell accepts a write only after
    ''' l1GDMax holds a value, and the 5 handler requires l1GD6, so the column fills in the sequence
    ''' Max, 6, 5.
    ''' </summary>
    Private Sub l1GD6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD6.Click

        ' Any runtime error jumps to Eror, which still ends the turn but leaves this cell showing
        ' zero.
        On Error GoTo Eror

        ' pct2 being visible marks the second player's turn; Return and Exit Sub behave the same
        ' here.
        If pct2.Visible <> True Then

            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

            Return

        End If

        If Upisano = True Then

            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)

            Exit Sub

        End If

        ' Najava and SlNajava each block writing into this column while an announcement is
        ' pending.
        If Najava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If

        If SlNajava = True Then

            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)

            Exit Sub

        End If

        If l1GDMax.Text = "" Then

            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)

            Exit Sub

        End If

        Dim h As MsgBoxResult

        ' h is set only when no die is selected; otherwise it keeps its default value, which is
        ' not No, so the write goes ahead without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            h = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If h = MsgBoxResult.No Then Exit Sub


        Dim lBroj As String = "6"

        With l1GD6

            If .Text <> "" Then

                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

                Exit Sub

            End If

            ' Starting at zero means a roll with no sixes still fills the cell with 0, which marks
            ' it as used.
            .Text = 0

            ' Each die whose Tag is "6" adds six; for example, tags 6, 6, 3, 6 and empty give 18.
            If l1.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l2.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l3.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l4.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l5.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)

            SetColor(l1GD6, "6")

        End With

        ' Rebuilds the column total from scratch over every filled cell, skipping blank cells so
        ' that CInt never sees an empty string.
        l1ZGD.Text = 0

        If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)

        ' All eight column totals must hold numbers here, because CInt on an empty label raises an
        ' error and control jumps to Eror.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the remaining writes; at zero the game ends and the turn-passing steps
        ' below are skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then

            ' Passes the first player's grand total and name, followed by the second player's.
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

            Exit Sub

        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resets the throw counter and re-enables throwing for the next player; Upisano blocks a
        ' second write in the same turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

' The error path repeats the turn-ending steps, so a failed write still uses up a move and passes
' the turn.
Eror:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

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

        ' Forces the cell to read zero after the turn has already been handed over.
        l1GD6.Text = "0"

    End Sub

    ''' <summary>
    ''' Follows the same flow as the 6 handler, but scores fives and requires l1GD6 to be filled
    ''' first.
    ''' </summary>
    Private Sub l1GD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD5.Click

        On Error GoTo Eror

        If pct2.Visible <> True Then

            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)

            Return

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

        If l1GD6.Text = "" Then

            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)

            Exit Sub

        End If

        Dim h As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            h = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If h = MsgBoxResult.No Then Exit Sub


        Dim lBroj As String = "5"

        With l1GD5

            If .Text <> "" Then

                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

                Exit Sub

            End If

            .Text = 0

            ' For example, tags 5, 2, 5, 5, 5 give 20.
            If l1.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l2.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l3.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l4.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)
            If l5.Tag = lBroj Then .Text = CInt(.Text) + CInt(lBroj)

            SetColor(l1GD5, "5")

        End With

        l1ZGD.Text = 0

        If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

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

Eror:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then

            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)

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

        l1GD5.Text = "0"

    End Sub

End Class
