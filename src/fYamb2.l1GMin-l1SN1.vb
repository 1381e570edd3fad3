' Score entry for the second player's sheet: each handler fills one cell in that player's columns,
' then recalculates the column, section and grand totals. Each handler starts with guard checks
' that show a message and exit without changing anything: it must be player two's turn (pct2
' visible), nothing may be entered yet this turn, no announcement may block the cell, and the dice
' must be selected. After an entry, the shared BrPoteza counter is decremented and the game either
' ends through GameOver2 or the turn passes to player one. Any runtime error jumps to L0, which
' shows the error and still finishes the turn.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1GMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GMin.Click
        'JEDNOKRATNO
        On Error GoTo L0
        ' The guards run in this order and each stops at the first failure, so a filled cell is
        ' reported before an announcement or an empty die is checked.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' l1G2para must already hold a value, so this cell can only be filled after that one.
        If l1G2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        ' Each die's Tag holds its face value, so the cell gets the sum of all five dice.
        l1GMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1GMin, "Min")

        'ZBIR GORNJIH
        If l1GMax.Text <> "" And l1GMin.Text <> "" And l1G1.Text <> "" Then
            ' The difference score is computed only once Max, Min and the ones cell are all
            ' filled; for example, Max 28, Min 8 and ones 3 give (28-8)*3 = 60, which reaches 60
            ' and becomes 90.
            If CInt(l1GMin.Text) >= CInt(l1GMax.Text) Then
                l1Z2g.Text = "0"
            ElseIf l1G1.Text = "0" Then
                l1Z2g.Text = "0"
            Else
                l1Z2g.Text = (CInt(l1GMax.Text) - CInt(l1GMin.Text)) * CInt(l1G1.Text)
                If CInt(l1Z2g.Text) >= 60 Then
                    l1Z2g.Text = CInt(l1Z2g.Text) + 30
                End If
            End If
        End If

        ' CInt of an empty cell raises an error, so if any of these eight difference cells is
        ' still blank, control jumps to L0.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + _
            CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'KRAJ IGRE
        BrPoteza -= 1
        ' When the last move is used up, GameOver2 gets both totals and both names, and the method
        ' exits before the sound and the turn change.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z2g, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2g.Text, False)

        ' Resetting the throw count and re-enabling the throw button start a fresh turn, and
        ' Upisano blocks a second entry in the same turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Swapping the two pictures passes the turn to player one, so player two's guard fails
        ' until the pictures are swapped back.
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
' The error path repeats the end-of-turn steps, so a failed entry still uses up a move and passes
' the turn.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z2g, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2g.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        ' The cell is set to "0" after the hand-off, so it counts as filled, but this happens only
        ' when the game did not end above.
        l1GMin.Text = "0"
    End Sub

    Private Sub l1RMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RMin.Click
        'JEDNOKRATNO
        On Error GoTo L0
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1RMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This column accepts an entry only right after the first throw of the turn.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        l1RMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1RMin, "Min")

        'ZBIR GORNJIH
        If l1RMax.Text <> "" And l1RMin.Text <> "" And l1R1.Text <> "" Then
            ' Min equal to or above Max scores 0, as does a ones value of "0"; otherwise the
            ' difference is multiplied by the ones count, with the +30 bonus at 60 or more.
            If CInt(l1RMin.Text) >= CInt(l1RMax.Text) Then
                l1Z2R.Text = "0"
            ElseIf l1R1.Text = "0" Then
                l1Z2R.Text = "0"
            Else
                l1Z2R.Text = (CInt(l1RMax.Text) - CInt(l1RMin.Text)) * CInt(l1R1.Text)
                If CInt(l1Z2R.Text) >= 60 Then
                    l1Z2R.Text = CInt(l1Z2R.Text) + 30
                End If
            End If
        End If


        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + _
            CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'KRAJ IGRE
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z2R, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2R.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        l1RMin.Text = "0"
    End Sub

    Private Sub l1SN1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SN1.Click
        'JEDNOKRATNO
        On Error GoTo L0
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A pending RightButton flag is cleared, and the click is ignored without any message.
        If RightButton = True Then RightButton = False : Exit Sub
        If Najava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The cell is open either when the column was announced (SlNajava) or right after the
        ' first throw.
        If SlNajava = False And lBacanje.Text <> "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        If l1SN1.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        Dim stZnak As MsgBoxResult
        ' The Yes/No question is asked only when all five dice are unselected; otherwise stZnak
        ' keeps its default value, which is not No, so the entry goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            stZnak = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If stZnak = MsgBoxResult.No Then Exit Sub

        Dim stZNACI As String = "1"
        With l1SN1
            .Text = "0"
            ' Each die whose Tag equals "1" adds one, so this cell counts the ones; for example,
            ' tags 1,1,4,1,6 give 3.
            If l1.Tag = stZNACI Then .Text = CInt(.Text) + CInt(stZNACI)
            If l2.Tag = stZNACI Then .Text = CInt(.Text) + CInt(stZNACI)
            If l3.Tag = stZNACI Then .Text = CInt(.Text) + CInt(stZNACI)
            If l4.Tag = stZNACI Then .Text = CInt(.Text) + CInt(stZNACI)
            If l5.Tag = stZNACI Then .Text = CInt(.Text) + CInt(stZNACI)
            SetColor(l1SN1, "1")
        End With

        ' The column sum is rebuilt from zero over the six cells and skips blank cells, so it can
        ' be shown before the column is complete.
        l1ZSN.Text = "0"
        If l1SN1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN1.Text)
        If l1SN2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN2.Text)
        If l1SN3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN3.Text)
        If l1SN4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN4.Text)
        If l1SN5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN5.Text)
        If l1SN6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN6.Text)
        ' The +30 bonus applies only when all six cells are filled and their sum is at least 60.
        If l1SN1.Text <> "" And l1SN2.Text <> "" And l1SN3.Text <> "" And l1SN4.Text <> "" And l1SN5.Text <> "" And l1SN6.Text <> "" Then
            If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30
        End If

        'ZBIR SREDNJIH
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
            CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        ' The ones cell just written is also the multiplier for this column's difference score, so
        ' that score can appear as soon as Max and Min are present.
        If l1SNmax.Text <> "" And l1SNMin.Text <> "" And l1SN1.Text <> "" Then
            If CInt(l1SNMin.Text) >= CInt(l1SNmax.Text) Then
                l1Z2SN.Text = "0"
            ElseIf l1SN1.Text = "0" Then
                l1Z2SN.Text = "0"
            Else
                l1Z2SN.Text = (CInt(l1SNmax.Text) - CInt(l1SNMin.Text)) * CInt(l1SN1.Text)
                If CInt(l1Z2SN.Text) >= 60 Then
                    l1Z2SN.Text = CInt(l1Z2SN.Text) + 30
                End If
            End If
        End If

        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + _
            CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        'KRAJ IGRE
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        ' Unlike the Min handlers, this call passes the column sum with the first section total
        ' plus the difference cell with the second section total, since one entry changed both.
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, True, False, l1Z2SN, l1Zbir2, l1Z2SN.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' The announcement is consumed here: the marker is hidden and SlNajava is cleared, so the
        ' next turn no longer counts the column as announced.
        SN1.Visible = False : SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, True, False, l1Z2SN, l1Zbir2, l1Z2SN.Text, True)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False : SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        ' On the error path, the cell is set to "0" only after the announcement flag and marker
        ' were cleared above.
        l1SN1.Text = "0"
    End Sub

End Class
