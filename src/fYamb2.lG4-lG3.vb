' Handles clicks on two score fields of the G column, which fills from the bottom up: lG4 can be
' written only after lG5, and lG3 only after lG4. Each handler first checks that it is the turn of
' the player marked by pct1, that nothing was written this turn and that no announcement is
' pending. It then scores the field as the number of dice labels whose Tag equals the field's
' value, times that value. Next it rebuilds the column total lZG, the row sum lZbir1 and the grand
' total lZBIR, and uses up one move from the shared counter BrPoteza. Finally it either ends the
' game or passes the turn by swapping pct1 and pct2. A runtime error still uses up the move and,
' unless the game ends, writes 0 into the field.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lG4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG4.Click

        Dim Poruka As MsgBoxResult

        ' Errors jump to err1, which still ends the turn instead of leaving it open.
        On Error GoTo err1

        If pct1.Visible = False Then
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

        ' The column fills upward, so lG4 is allowed only once lG5 below it holds a value.
        If lG5.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' When all five dice labels have an empty Tag, the player may still confirm the write,
        ' which scores 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            Poruka = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        ' 7 is the No result. Poruka keeps its default of 0 when the question was not asked, so
        ' the write goes ahead.
        If Poruka = 7 Then

            Exit Sub

        End If

        Dim Vr As String = "4"

        With lG4

            If .Text <> "" Then

                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

                Exit Sub

            End If


            ' The field starts at 0 and adds 4 per matching die: tags 4,4,1,4,6 give 12.
            .Text = "0"
            If l1.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l2.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l3.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l4.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l5.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)

            SetColor(lG4, "4")

        End With

        ' The column total is rebuilt from all six fields each time and skips empty ones, so it
        ' never depends on a previous total.
        lZG.Text = "0"

        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        ' The row sum adds the eight column totals. CInt throws on an empty Text, which would send
        ' control to err1.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) _
        + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Each write uses one remaining move. At zero the game ends with both players' totals,
        ' before the turn is handed over.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the throw counter and enabling cBacaj prepares the next throw. Upisano blocks
        ' any further write in this turn.
        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()


        ' Hiding pct1 passes the turn and makes these handlers refuse further clicks.
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' The error path ends the turn the same way as a normal write, so one failed click cannot leave
' the turn open.
err1:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()


        pct1.Visible = False
        pct2.Visible = True

        ' This 0 is written after the totals and AddPotez2, so the totals are not recalculated
        ' with it.
        lG4.Text = CStr(0)


        Exit Sub

    End Sub


    Private Sub lG3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG3.Click

        Dim Poruka As MsgBoxResult

        On Error GoTo err1

        If pct1.Visible = False Then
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

        ' lG3 requires lG4 to be written first, continuing the upward order.
        If lG4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            Poruka = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If Poruka = 7 Then

            Exit Sub

        End If

        Dim Vr As String = "3"

        With lG3

            If .Text <> "" Then

                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)

                Exit Sub

            End If


            ' With Vr = "3", tags 3,3,5,2,3 give 9.
            .Text = "0"
            If l1.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l2.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l3.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l4.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)
            If l5.Tag = Vr Then .Text = CInt(.Text) + CInt(Vr)

            SetColor(lG3, "3")

        End With

        lZG.Text = "0"

        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) _
        + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If


        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()


        pct1.Visible = False
        pct2.Visible = True

        Exit Sub

' This is the same recovery as in lG4's handler, here writing 0 into lG3.
err1:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0

        cBacaj.Enabled = True

        Upisano = True

        OcistiSvaPolja()


        pct1.Visible = False
        pct2.Visible = True

        lG3.Text = CStr(0)

        Exit Sub


    End Sub

End Class
