' Handles clicks on three score cells, lR5, lR6 and lD2para: each writes the current dice into the
' clicked cell and closes the turn for the side marked by pct1. Each handler checks form-wide
' state (Upisano, Najava, SlNajava, lBacanje). It then scores the dice from the Tag of l1 to l5
' and rebuilds the column total, the section total and the grand total lZBIR. BrPoteza is then
' decremented, and either GameOver2 ends the game, or AddPotez2 records the move and the turn
' passes to the side shown by pct2. A runtime error jumps to Err_, which still ends the turn and
' leaves the clicked cell at "0".
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lR5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR5.Click
        ' Any runtime error, such as CInt on non-numeric label text, jumps to Err_.
        On Error GoTo Err_
        ' Each guard exits without changing state; it is this side's turn only while pct1 is
        ' visible, and Upisano blocks a second entry in one turn.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This column accepts an entry only when the roll counter reads exactly "1"; the counter
        ' is reset to 0 when the turn ends.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim vBroj As String = "5"
        ' All five tags empty means no die is selected; the player may still go on, and then the
        ' cell scores 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim mb As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & _
                                            "Nastaviti?", MsgBoxStyle.YesNo)
            If mb = MsgBoxResult.No Then Exit Sub
        End If
        With lR5
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starts at 0 and adds 5 for every die whose Tag is "5": tags 5, 5, 2, 5 and empty
            ' give 15.
            .Text = "0"
            If l1.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l2.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l3.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l4.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l5.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            SetColor(lR5, "5")
        End With
        ' The column total is rebuilt from every filled cell lR1 to lR6, so it does not depend on
        ' the order in which the cells were filled.
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR1.Text))
        If lR2.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR2.Text))
        If lR3.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR3.Text))
        If lR4.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR4.Text))
        If lR5.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR5.Text))
        If lR6.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR6.Text))
        ' The 30-point bonus applies only once all six cells are filled and their sum is at least
        ' 60: 62 becomes 92, while 59 stays 59. Because lZR is rebuilt above, an earlier bonus is
        ' not carried over.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CStr(CInt(lZR.Text) + 30)
        End If
        ' Every one of these eight labels must hold a number, or CInt raises an error and Err_
        ' runs.
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza -= 1
        ' On the last move the game ends here, before the sound, the move record and the turn
        ' switch.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Records the move with the clicked cell, column total, section total and grand total; the
        ' last argument is True here.
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting the roll counter, enabling cBacaj and setting Upisano lock further entries for
        ' this turn; OcistiSvaPolja and the pct1/pct2 swap hand the turn over.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' After the message, the same turn-ending steps run, so a failed entry still uses up a move.
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' Set last, so the cell counts as filled and a later click is refused.
        lR5.Text = "0"
    End Sub

    ''' <summary>
    ''' Same steps as lR5_Click, with only vBroj and the target cell changed: tags 6, 6, 6, 1 and 3
    ''' give 18.
    ''' </summary>
    Private Sub lR6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR6.Click
        On Error GoTo Err_
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim vBroj As String = "6"
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim mb As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & _
                                            "Nastaviti?", MsgBoxStyle.YesNo)
            If mb = MsgBoxResult.No Then Exit Sub
        End If
        With lR6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l2.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l3.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l4.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            If l5.Tag = vBroj Then .Text = CStr(CInt(.Text) + CInt(vBroj))
            SetColor(lR6, "6")
        End With
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR1.Text))
        If lR2.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR2.Text))
        If lR3.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR3.Text))
        If lR4.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR4.Text))
        If lR5.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR5.Text))
        If lR6.Text <> "" Then lZR.Text = CStr(CInt(lZR.Text) + CInt(lR6.Text))
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CStr(CInt(lZR.Text) + 30)
        End If
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lR6.Text = "0"
    End Sub

    ''' <summary>
    ''' Unlike the lR handlers, this one has no roll-counter check, and it tests for a filled cell
    ''' before the announcement flags.
    ''' </summary>
    Private Sub lD2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD2para.Click
        On Error GoTo Err_
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If lD2para.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The cell opens only after lDMin holds an entry.
        If lDMin.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim mb As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & _
                                            "Nastaviti?", MsgBoxStyle.YesNo)
            If mb = MsgBoxResult.No Then Exit Sub
        End If
        ' ScoreDvaPara computes the value from the five dice tags.
        lD2para.Text = CStr(ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag))
        SetColor(lD2para, "2para")
        ' Column D's total is a running sum: the new value is added to the existing lZ3D instead
        ' of rebuilding it, so lZ3D must already hold a number.
        lZ3D.Text = CStr(CInt(lZ3D.Text) + CInt(lD2para.Text))
        ' The third section's total adds its eight column totals, and then the grand total is
        ' rebuilt.
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Records the move against lZ3D and lZbir3, with False as the last argument.
        AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' This error path ends the turn like the normal path and sets lD2para to "0" last.
Err_:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lD2para.Text = "0"
    End Sub

End Class
