' Handles clicks on the threes and fours cells of the second player's upper section in a
' dice-scoring game. Each handler runs the same pipeline: it checks turn and entry state, scores
' the chosen dice into the cell, and recomputes the section subtotal with its bonus. It then
' updates the column and grand totals, counts down the remaining moves and records the move
' through mPonistiUpis.AddPotez2. Finally it hands the turn to the other side by swapping pct2 and
' pct1. The two handlers differ only in the face value and target cell.
Imports System.Media

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1S3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S3.Click
        ' Any runtime error, such as CInt on a non-numeric label, jumps to err, which still
        ' completes the turn.
        On Error GoTo err
        ' pct2 being visible marks this side's turn, so clicks during the other turn are rejected
        ' before any state changes.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' M keeps its default value unless the prompt below is shown, so only an explicit No
        ' answer stops the entry.
        Dim M As Microsoft.VisualBasic.MsgBoxResult
        ' An empty Tag on all five dice means none were kept; the player may still confirm and
        ' write a zero.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then M = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If M = vbNo Then Exit Sub



        Dim vr As String = "3"
        With l1S3

            ' A filled cell is never overwritten; the check runs before .Text is reset.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Each die whose Tag equals vr adds vr once, e.g. tags 3,3,5,"",3 give 0+3+3+3 = 9.
            .Text = "0"
            If l1.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l2.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l3.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l4.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l5.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            SetColor(l1S3, "3")
        End With

        ' The subtotal is rebuilt from scratch over the six upper cells, and empty cells are
        ' skipped.
        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If l1S2.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If l1S3.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If l1S4.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If l1S5.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If l1S6.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)

        ' The 30-point bonus applies only once all six cells are filled and their sum is at least
        ' 60, e.g. 3+6+9+12+15+18 = 63 becomes 93.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CInt(l1ZS.Text) + 30
        End If

        ' These eight subtotal labels must hold numbers, because CInt on an empty label raises an
        ' error and diverts to err.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' When the move counter reaches zero, GameOver2 ends the game and the sound, move record
        ' and turn switch are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' The clicked cell and the three totals it changed are passed so the entry can be tracked
        ' together with them.
        Call mPonistiUpis.AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano blocks a second entry until the next roll, and cBacaj is re-enabled with the
        ' roll count reset to 0.
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the end-of-turn steps so the game still advances after a failed
        ' calculation.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        Call mPonistiUpis.AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        ' The cell is forced to "0" so it counts as filled even though its score was never
        ' computed.
        l1S3.Text = "0"
    End Sub


    Private Sub l1S4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S4.Click
        On Error GoTo err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim M As Microsoft.VisualBasic.MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then M = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If M = vbNo Then Exit Sub



        ' This is the same routine as the threes handler with face value 4, e.g. tags 4,4,4,4,""
        ' give 16.
        Dim vr As String = "4"
        With l1S4

            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l2.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l3.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l4.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            If l5.Tag = vr Then .Text = CInt(.Text) + CInt(vr)
            SetColor(l1S4, "4")
        End With

        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S1.Text)
        If l1S2.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S2.Text)
        If l1S3.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S3.Text)
        If l1S4.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S4.Text)
        If l1S5.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S5.Text)
        If l1S6.Text <> "" Then l1ZS.Text = CInt(l1ZS.Text) + CInt(l1S6.Text)

        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" Then
            If CInt(l1ZS.Text) >= 60 Then l1ZS.Text = CInt(l1ZS.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        Call mPonistiUpis.AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
' As in the threes handler, this error path also plays the sound and records the move before the
' turn passes.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        Call mPonistiUpis.AddPotez2(Me, sender, l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        ' As in the threes handler, the failed cell is set to "0" and stays closed for later
        ' entries.
        l1S4.Text = "0"
    End Sub

End Class
