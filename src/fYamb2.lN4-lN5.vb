' Handles clicks on the fours and fives cells of the first player's announcement column in a
' two-player Yamb form. Each click passes a chain of turn and announcement checks, then scores the
' cell from the faces stored in the Tag of the five dice labels. It then recomputes the column
' total, the player's grand total and the remaining move count. The flags Upisano, Najava,
' SlNajava and RightButton, together with the visibility of pct1 and pct2, carry turn state
' between these handlers and the rest of the form. A completed write is recorded with mPonistiUpis
' and passes the turn to the second player, or ends the game when BrPoteza reaches zero.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the fours cell, which may be written only while it holds "" or the announcement
    ''' marker "N".
    ''' </summary>
    Private Sub lN4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN4.Click
        ' Any runtime error below jumps to err1, which still spends the turn.
        On Error GoTo err1
        ' A visible pct1 marks the first player's turn; otherwise the click is refused.
        If Not pct1.Visible = True Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A pending right-click flag swallows exactly one left click and is cleared here.
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement, this column accepts a write only when lBacanje shows "1".
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' While an announcement is active, only the cell showing "N" can be written.
        If Najava = True And Not lN4.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' An empty Tag on all five dice means none is selected; if the player confirms, the cell
        ' scores 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim dr As MsgBoxResult
            dr = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If dr = MsgBoxResult.No Then Exit Sub
        End If
        Dim Str As String = "4"
        With lN4
            If Not .Text = "" And Not .Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starts from zero and adds 4 for every die whose Tag is "4": dice tagged 4, 4, empty,
            ' 4, 2 give 12.
            .Text = "0"
            .ForeColor = Color.Yellow
            If l1.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l2.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l3.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l4.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l5.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            SetColor(lN4, "4")
        End With
        ' The column total is reset and rebuilt from every non-empty cell rather than adjusted
        ' incrementally.
        lZN.Text = "0"
        If Not lN1.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If Not lN2.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If Not lN3.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If Not lN4.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If Not lN5.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If Not lN6.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        ' The 30-point bonus applies only when all six cells hold values summing to at least 60,
        ' so 62 becomes 92 while 58 stays 58.
        If Not lN1.Text = "" And Not lN2.Text = "" And Not lN3.Text = "" And Not lN4.Text = "" And Not lN5.Text = "" And Not lN6.Text = "" Then
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If
        ' lZbir1 adds this block's eight column totals, and lZBIR adds the three block subtotals.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move, GameOver2 receives both players' totals and names, and the handler
        ' leaves before the undo record and the turn handover.
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If
        sndPlay("upis.wav")
        ' The undo entry receives the clicked cell and the three total labels this write changed.
        mPonistiUpis.AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting the throw counter, re-enabling throws, clearing Najava and setting Upisano
        ' prepare the next turn; swapping pct1 and pct2 hands it over.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' The error path repeats the turn completion, then forces the cell to a yellow 0, so a failed
' scoring still consumes both the cell and the move.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lN4.Text = "0"
        lN4.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Follows the same flow as the fours handler, scoring 5 for every selected die tagged "5".
    ''' </summary>
    Private Sub lN5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN5.Click
        On Error GoTo err1
        If Not pct1.Visible = True Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And Not lN5.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim dr As MsgBoxResult
            dr = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If dr = MsgBoxResult.No Then Exit Sub
        End If
        Dim Str As String = "5"
        With lN5
            If Not .Text = "" And Not .Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            .ForeColor = Color.Yellow
            ' Dice tagged 5, 5, 5, empty, 1 give 15.
            If l1.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l2.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l3.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l4.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            If l5.Tag = Str Then .Text = CInt(.Text) + CInt(Str)
            SetColor(lN5, "5")
        End With
        lZN.Text = "0"
        If Not lN1.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If Not lN2.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If Not lN3.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If Not lN4.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If Not lN5.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If Not lN6.Text = "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        If Not lN1.Text = "" And Not lN2.Text = "" And Not lN3.Text = "" And Not lN4.Text = "" And Not lN5.Text = "" And Not lN6.Text = "" Then
            ' Applies the same bonus rule: all six cells filled with a sum of at least 60 adds 30.
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' As in the fours handler, an error still spends the move and leaves the fives cell at a yellow 0.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lN5.Text = "0"
        lN5.ForeColor = Color.Yellow
    End Sub
End Class
