' Scores two cells of the l1 sheet, which belongs to the second player because GameOver2 pairs
' l1ZBIR with lPlayer2: the sixes field and the fives field. Each handler checks that it is this
' player's turn and that no earlier write or announcement blocks it. It then sums the dice whose
' Tag matches the field's face and rebuilds the column subtotal and the sheet totals. Next it
' counts down the remaining moves. When the moves run out it calls GameOver2; otherwise it records
' the move, re-enables rolling and passes the turn by swapping pct2 for pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sixes cell. It accepts a value only after l1GMax holds one, so the column is filled in a
    ''' fixed order.
    ''' </summary>
    Private Sub l1G6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G6.Click
        On Error GoTo L0
        Dim mMsgRes As MsgBoxResult
        Dim Broj As String = "6"
        ' A visible pct2 marks the second player's turn. Every guard here exits without changing
        ' any state.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information, Nothing) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information, Nothing) : Exit Sub
        If l1GMax.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information, Nothing) : Exit Sub
        With l1G6
            ' mMsgRes is assigned only when no die is selected. Otherwise it keeps its default
            ' value, which is not MsgBoxResult.No, so the next check passes.
            If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then mMsgRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo, Nothing)
            If mMsgRes = MsgBoxResult.No Then Exit Sub
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information, Nothing) : Exit Sub
            ' Starting from zero means a roll with no matching dice still writes 0 and uses up the
            ' cell. Each die tagged "6" adds 6, so tags 6,6,3,6,1 give 18.
            .Text = "0"
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            SetColor(l1G6, "6")
        End With
        ' The subtotal is rebuilt from all six face cells, skipping empty ones, so it stays
        ' correct whichever cell was just filled.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        ' Eight section totals form l1Zbir1, and three partial sums form l1ZBIR. Non-numeric text
        ' in any of these labels raises an error and jumps to L0.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' When the last move is used, the game ends at once, skipping the sound, the move record
        ' and the turn handoff.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Any runtime error still uses up the move and passes the turn, so a failed write does not leave
' the game stuck on this player.
L0:     MsgBox(Err.Description, MsgBoxStyle.Critical, Nothing)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The cell is set to 0 only after the handoff, so an error counts as scratching the field.
        ' If the error came on the last move, GameOver2 runs first and this line is never reached.
        l1G6.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1G6_Click, but for fives. It is allowed only once l1G6 has a value, which
    ''' continues the column order.
    ''' </summary>
    Private Sub l1G5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G5.Click
        On Error GoTo L0
        Dim mMsgRes As MsgBoxResult
        Dim Broj As String = "5"
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation, Nothing) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information, Nothing) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information, Nothing) : Exit Sub
        If l1G6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information, Nothing) : Exit Sub
        With l1G5
            If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then mMsgRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo, Nothing)
            If mMsgRes = MsgBoxResult.No Then Exit Sub
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information, Nothing) : Exit Sub
            ' For fives, tags 5,5,5,2,4 give 15.
            .Text = "0"
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            SetColor(l1G5, "5")
        End With
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Same recovery as in l1G6_Click: the move is used up and the turn passes even after an error.
L0:     MsgBox(Err.Description, MsgBoxStyle.Critical, Nothing)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1G5.Text = "0"
    End Sub
End Class
