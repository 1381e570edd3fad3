' Handles clicks on the fifth and sixth cells of the lDG column. A click scores only when it is
' the turn of the player shown by pct1, no entry has been made this turn, nothing is announced,
' and the cell above is already filled. The score is the sum of every die label l1–l5 whose Tag
' equals the cell's face value. Each handler then rebuilds the column total lZDG, the section
' total lZbir1 and the grand total lZBIR, and uses up one move from BrPoteza. It then either calls
' GameOver2 or records the move with AddPotez2, resets the roll count and passes the turn to pct2.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lDG5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG5.Click
        ' Any runtime error jumps to label a, which still finishes the turn instead of leaving it
        ' open.
        On Error GoTo a
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub


        ' The fifth cell is accepted only once lDG4 holds a value.
        If lDG4.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        ' Blank tags on all five dice mean no die is selected, but the player may confirm and
        ' score zero.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim msg As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" + vbCrLf + "Nastaviti?", MsgBoxStyle.YesNo)
            If msg = MsgBoxResult.No Then Exit Sub
        End If

        Dim kocka As String = "5"

        With lDG5
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starting from "0" means a cell with no matching dice is still recorded as filled,
            ' with score 0.
            .Text = "0"

            ' Each matching die adds its face value, so tags 5, 5, 2, 5 and blank give 0+5+5+5 =
            ' 15.
            If l1.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l2.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l3.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l4.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l5.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)

            SetColor(lDG5, kocka)

        End With

        ' The column total is rebuilt from scratch and skips blank cells, so CInt never sees an
        ' empty string here.
        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)

        ' The bonus applies only once all six cells are filled: a raw sum of 62 becomes 92, while
        ' 59 stays 59.
        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If

        ' Each of these eight total labels must hold a number, otherwise CInt raises and control
        ' goes to label a.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' Every entry uses up one move, and reaching zero ends the game before the move is
        ' recorded or the turn passes.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' Records the move for the clicked cell with the updated column, section and grand totals
        ' before the dice are cleared.
        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' Resetting the roll count and enabling cBacaj lets the next roll begin, while Upisano
        ' blocks a second entry this turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        ' Swapping the two indicators passes the turn, and the pct1 check at the top then rejects
        ' further clicks here.
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
' The error path repeats the end-of-turn steps, so a failure still costs a move and passes the
' turn. It then sets the cell to "0" after AddPotez2 has run. If the move count reaches zero,
' GameOver2 runs and the cell is left as it was.
a:      MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lDG5.Text = "0"

    End Sub

    Private Sub lDG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDG6.Click
        On Error GoTo a
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' The sixth cell needs lDG5 filled first.
        If lDG5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim msg As Microsoft.VisualBasic.MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" + vbCrLf + "Nastaviti?", MsgBoxStyle.YesNo)
            If msg = MsgBoxResult.No Then Exit Sub
        End If

        ' Scoring works as for the fifth cell but with face value 6, so three sixes give 18.
        Dim kocka As String = "6"

        With lDG6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"

            If l1.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l2.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l3.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l4.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)
            If l5.Tag = kocka Then .Text = CInt(.Text) + CInt(kocka)

            SetColor(lDG6, kocka)

        End With

        lZDG.Text = "0"
        If lDG1.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG1.Text)
        If lDG2.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG2.Text)
        If lDG3.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG3.Text)
        If lDG4.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG4.Text)
        If lDG5.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG5.Text)
        If lDG6.Text <> "" Then lZDG.Text = CInt(lZDG.Text) + CInt(lDG6.Text)

        If lDG1.Text <> "" And lDG2.Text <> "" And lDG3.Text <> "" And lDG4.Text <> "" And lDG5.Text <> "" And lDG6.Text <> "" Then
            ' The same bonus rule applies: cells 3, 8, 12, 16, 20 and 24 total 83, which becomes
            ' 113.
            If CInt(lZDG.Text) >= 60 Then lZDG.Text = CInt(lZDG.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
' As for the fifth cell, a move is used up and the turn passed, and then lDG6 is set to "0".
a:      MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZDG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        pct1.Visible = False
        pct2.Visible = True

        lDG6.Text = "0"
    End Sub

End Class
