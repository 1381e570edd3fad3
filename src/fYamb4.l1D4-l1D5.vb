' Handles clicks on the fourth and fifth cells of the l1D column, whose cells are written in
' order, each only after the one before it, for the side whose turn pct2 marks. Each handler first
' refuses the click unless it is this side's turn, nothing has been written this turn, no
' announced or directed field is pending and the cell above is filled. It then scores the cell
' from the dice tags, rebuilds the column, section and grand totals, and counts down BrPoteza.
' When moves remain, the move is recorded with AddPotez4, the dice and throw counters are cleared
' and the turn indicator passes from pct2 to pct1, unless CheckDirigovana hands it straight back
' with two moves left. A runtime error in either handler still ends the turn and leaves a zero in
' the clicked cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1D4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D4.Click
        ' Any runtime error, such as CInt meeting non-numeric label text, jumps to Err, which ends
        ' the turn as if the cell had been written.
        On Error GoTo Err
        ' pct2 being visible marks this side's turn, so the other player's clicks stop here before
        ' any state flag is read.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set at the end of a successful write and blocks a second write in the same
        ' turn while it stays True.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A pending announcement (Najava) or directed field (Dirigovano) has to be written first,
        ' so free cells stay locked while either flag is set.
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The 4 cell opens only once the 3 cell holds a value, even "0".
        If l1D3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim mmm As MsgBoxResult
        ' A die label's Tag holds its face as text when that die is selected; with none selected
        ' the player is asked whether to write anyway, which scores 0 because no tag can match.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
            mmm = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        ' mmm keeps its default when no prompt was shown, which is not No, so a click with
        ' selected dice goes straight through.
        If mmm = MsgBoxResult.No Then Exit Sub
        Dim i As String
        i = "4"
        With l1D4
            ' An already filled cell is rejected before anything is changed.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' The score is the face value times the number of selected dice showing it: tags
            ' "4","2","4","4","6" give 4+4+4 = 12.
            .Text = "0"
            If l1.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l2.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l3.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l4.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l5.Tag = i Then .Text = CInt(.Text) + CInt(i)
        End With
        SetColor(l1D4, "4")
        ' The column total is rebuilt from scratch over all six number cells, skipping empty ones,
        ' so cells holding 2, 6, 9 and 12 with the rest empty give 29.
        l1ZD.Text = "0"
        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
        ' l1Zbir1 adds the eight column totals and l1ZBIR the three section sums; every one of
        ' those labels must hold a number or CInt sends control to Err.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + _
            CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the moves left; at zero the game ends through GameOver4 with both names
        ' and totals, and none of the reset below runs.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The move is recorded with the clicked cell and this column's totals before the board is
        ' cleared.
        AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' With pct1 shown, the turn guard at the top now rejects further clicks on these cells.
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        ' Each die label loses its text, selection tag and image so the next throw starts from an
        ' empty set.
        lBacanje.Tag = ""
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' With exactly two moves left and CheckDirigovana True, the indicator swaps back so this
        ' side writes its remaining announced field at once.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
Err:
        ' After showing the error, the countdown and reset of the success path are repeated, so a
        ' failed write still uses up the move.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' The cell is forced to "0" only after the reset, so it counts as filled and the next cell
        ' in the order can open; when the game ended above, this line is not reached.
        l1D4.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the 4 cell, one place further down the column.
    ''' </summary>
    Private Sub l1D5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1D5.Click
        On Error GoTo Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The 5 cell opens only after the 4 cell holds a value.
        If l1D4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim mmm As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
            mmm = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If mmm = MsgBoxResult.No Then Exit Sub
        Dim i As String
        i = "5"
        With l1D5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Each selected die showing five adds 5: three selected fives give 15, none gives 0.
            .Text = "0"
            If l1.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l2.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l3.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l4.Tag = i Then .Text = CInt(.Text) + CInt(i)
            If l5.Tag = i Then .Text = CInt(.Text) + CInt(i)
        End With
        SetColor(l1D5, "5")
        l1ZD.Text = "0"
        ' Both handlers rebuild the same l1ZD total, so whichever cell is written last leaves it
        ' correct.
        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + _
            CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' CheckDirigovana is consulted only at exactly two moves left; at any other count the turn
        ' passes to the other side.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
Err:
        ' Err.Description is shown before the turn is closed exactly as on success.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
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
        lBacanje.Text = 0
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Zeroing the cell here marks the failed write as done so the column order can continue
        ' past it.
        l1D5.Text = "0"
    End Sub
End Class
