' Scores the first two cells of one column for the second player in a dice game, using the dice
' currently picked. A click passes guards for turn, an earlier write, announcements and an already
' filled cell. It then counts the dice whose Tag equals the cell's face value and multiplies that
' count by the value. Both handlers rebuild the column total from all six cells and refresh the
' row and grand sums. They then decrement the shared counter BrPoteza and either end the game or
' record the move with mPonistiUpis.AddPotez2 and hand the turn over. The first handler also
' recomputes l1Z2DG, since l1DG1 is one of its factors, and each handler leaves Upisano set so a
' player writes only once per turn.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1DG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG1.Click
        On Error GoTo meError
        ' The guards run in this order and each one exits before anything is written, so a
        ' rejected click changes no state. A hidden pct2 means it is not this player's turn.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        Dim sVr As Integer = 1
        Dim sZn As String = "1"
        Dim sTag As String = ""
        Dim zila As MsgBoxResult
        ' When no die is picked, MsgBox style 4 asks Yes/No and a result of 7 means No. If the
        ' question is never asked, zila keeps its default of 0, so the click goes on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then zila = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", 4)
        If zila = 7 Then Exit Sub

        '================================================================================================================================
        With l1DG1
            ' A cell holding any text counts as filled, even "0", so each cell can be written only
            ' once.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Seeding "0" makes CInt work on the first addition. It also keeps the cell marked as
            ' filled when no die matches, so writing a zero is allowed.
            .Text = "0"
            '================================================================================================================================
            sTag = l1.Tag
            ' Each die tagged "1" adds sVr. For example, tags "1","3","1","5","" give 1+1 = 2.
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l2.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l3.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l4.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l5.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            '================================================================================================================================
            SetColor(l1DG1, "1")
        End With
        '================================================================================================================================
        '================================================================================================================================
        l1ZDG.Text = "0"
        ' The total is rebuilt from scratch each time and empty cells are skipped, so it stays
        ' correct whatever order the cells were filled in.
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        ' The +30 bonus applies only once all six cells are filled. For example, cells summing to
        ' 62 give 92, while a full column summing to 59 stays at 59.
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And l1DG5.Text <> "" And l1DG6.Text <> "" Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        '================================================================================================================================
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        '================================================================================================================================
        If l1DGMax.Text <> "" And l1DGMin.Text <> "" And l1DG1.Text <> "" Then
            ' l1Z2DG is computed only once Max, Min and l1DG1 are all filled. If Min is not below
            ' Max, the result is 0.
            If CInt(l1DGMin.Text) >= CInt(l1DGMax.Text) Then
                l1Z2DG.Text = "0"
            ElseIf l1DG1.Text = "0" Then
                l1Z2DG.Text = "0"
            Else
                ' The Max−Min spread is multiplied by the count written in l1DG1. For example, Max
                ' 25, Min 10 and l1DG1 3 give 45. Max 28, Min 8 and l1DG1 3 give 60, which crosses
                ' the 60 threshold and becomes 90.
                l1Z2DG.Text = (CInt(l1DGMax.Text) - CInt(l1DGMin.Text)) * CInt(l1DG1.Text)
                If CInt(l1Z2DG.Text) >= 60 Then l1Z2DG.Text = CInt(l1Z2DG.Text) + 30
            End If
        End If
        '================================================================================================================================
        '================================================================================================================================
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        '================================================================================================================================
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        '================================================================================================================================
        '================================================================================================================================
        BrPoteza = BrPoteza - 1
        ' When the last move is used up, the game ends here, before the move is recorded or the
        ' turn is handed over.
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        '================================================================================================================================
        sndPlay("upis.wav")
        ' This handler also passes l1Z2DG, l1Zbir2 and the current l1Z2DG text, because it changed
        ' them along with the column total.
        mPonistiUpis.AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, True, False, l1Z2DG, l1Zbir2, l1Z2DG.Text, True)
        ' Resetting the roll label and enabling cBacaj prepares the next roll. Upisano makes the
        ' earlier guard reject a second write this turn, and swapping pct2 and pct1 makes the turn
        ' guard reject clicks here.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

meError:
        ' Any runtime error, such as CInt failing on non-numeric label text, still uses up the
        ' move. The code below repeats the normal turn-ending steps.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        ' If this error path ends the game, it exits before the cell is forced to "0".
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, True, False, l1Z2DG, l1Zbir2, l1Z2DG.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' Setting the cell last leaves it marked as filled, even though the totals above may not
        ' have been refreshed in this path.
        l1DG1.Text = "0"
    End Sub
    Private Sub l1DG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG2.Click
        On Error GoTo meError
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The second cell can be written only after l1DG1 holds a value, which enforces filling
        ' this column from the top.
        If l1DG1.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim sVr As Integer = 2
        Dim sZn As String = "2"
        Dim sTag As String = ""
        Dim zila As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then zila = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", 4)
        If zila = 7 Then Exit Sub

        '================================================================================================================================
        With l1DG2
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            '================================================================================================================================
            sTag = l1.Tag
            ' Each die tagged "2" adds 2. For example, tags "2","2","6","","" give 4.
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l2.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l3.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l4.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            sTag = l5.Tag
            If sTag = sZn Then .Text = CInt(.Text) + CInt(sVr)
            '================================================================================================================================
            SetColor(l1DG2, "2")
        End With
        '================================================================================================================================
        '================================================================================================================================
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And l1DG5.Text <> "" And l1DG6.Text <> "" Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        '================================================================================================================================
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        '================================================================================================================================
        '================================================================================================================================
        '================================================================================================================================
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        '================================================================================================================================
        '================================================================================================================================
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        '================================================================================================================================
        sndPlay("upis.wav")
        ' Unlike the first handler, this one leaves l1Z2DG alone. It therefore passes Nothing for
        ' the second-row labels and "0" as their saved text.
        mPonistiUpis.AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub

meError:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        ' As in the first handler, the error path still decrements BrPoteza and can end the game
        ' before the cell is set.
        If BrPoteza = 0 Then Call GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The cell becomes "0" so it counts as filled, and l1DG3 no longer fails an order check on
        ' it.
        l1DG2.Text = "0"
    End Sub
End Class
