' Writes the current dice into the sixes and fives cells of one score column for the player whose
' indicator pct1 is showing, then ends that player's turn. Each handler runs the same guards, sums
' the matching dice into its cell and rebuilds the column subtotal lZG, the total lZbir1 and the
' grand total lZBIR. It then decrements BrPoteza and either calls GameOver2 or records the move
' and shows pct2. A runtime error takes a shorter path that still uses up the turn.
Option Strict Off
Option Explicit On

Partial Public Class fYamb2
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs only when pct1 is visible, nothing has been written this turn (Upisano) and neither
    ''' announcement flag is set. Each failed guard shows a message and leaves all state unchanged.
    ''' </summary>
    Private Sub lG6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG6.Click
        On Error GoTo ErrHandler
        Dim tMsg As MsgBoxResult
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Cells fill in a fixed order: this one opens only after lGMax has text, and lG5 opens
        ' only after this cell has text.
        If lGMax.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' With no die tagged, the player confirms a zero entry. When any die is tagged, tMsg keeps
        ' its default value, which is not No, so the check below passes.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            tMsg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If tMsg = MsgBoxResult.No Then Exit Sub
        ' tBr is both the Tag value a die must match and the amount added for it.
        Dim tBr As String = "6"
        With lG6
            ' The sum starts at "0" so the CInt additions have a number to build on. A cell that
            ' already has text is never overwritten.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub Else .Text = "0"
            ' Each matching die adds 6. For example, tags 6, 3, 6, 6, 1 give 0+6+6+6 = 18.
            If l1.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l2.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l3.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l4.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l5.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            SetColor(lG6, "6")
        End With
        ' The subtotal is rebuilt from all six cells instead of being adjusted, and empty cells
        ' are skipped. For example, only lG6 = 18 and lG5 = 10 gives 28.
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)
        ' CInt needs every subtotal label to hold a number. An empty one raises an error, which
        ' sends control to ErrHandler.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move, both players' totals and names go to GameOver2, and the turn hand-off
        ' below is skipped.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' lBacanje is reset and cBacaj is re-enabled for the next roll. pct1 and pct2 are swapped,
        ' so the pct1 guard blocks this player until the turn comes back.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' An error can come after the cell was written. The handler repeats the move count, the game-over
' check and the turn hand-off, then forces the cell to "0", so the cell counts as used.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lG6.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lG6_Click for fives, except this cell opens only once lG6 has text.
    ''' </summary>
    Private Sub lG5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG5.Click
        On Error GoTo ErrHandler
        Dim tMsg As MsgBoxResult
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lG6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            tMsg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If tMsg = MsgBoxResult.No Then Exit Sub
        Dim tBr As String = "5"
        With lG5
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub Else .Text = "0"
            If l1.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l2.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l3.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l4.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            If l5.Tag = tBr Then .Text = CInt(.Text) + CInt(tBr)
            SetColor(lG5, "5")
        End With
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Same recovery as the sixes handler, ending by writing "0" into lG5.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lG5.Text = "0"
    End Sub

End Class
