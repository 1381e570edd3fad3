' Records player one's score in two cells of a column, lGD4 and lGD3, by handling their clicks.
' Each handler first rejects the click unless pct1 is visible, no write was made this turn
' (Upisano), no announcement is pending (Najava, SlNajava), the cell below is already filled and
' this cell is empty. It then adds up the face value once for every l1 to l5 whose Tag matches it,
' and recomputes the column total lZGD, the sum lZbir1 and the grand total lZBIR. Finally it
' decrements BrPoteza and either calls GameOver2 or hands the turn to pct2.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lGD4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD4.Click
        On Error GoTo L0
        If (pct1.Visible = False) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If (Upisano) Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If (Najava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        If (SlNajava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' lGD4 accepts a value only after lGD5 has one, so this column fills from the bottom up.
        If (lGD5.Text = "") Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' Uses And, not AndAlso, so all five Tags are checked. If the player confirms with nothing
        ' chosen, no Tag matches and the cell scores 0.
        If (l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "") Then
            If (MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then Exit Sub
        End If
        ' The face value is kept as a string because it is compared with each Tag as text and also
        ' converted to an integer for the score.
        Dim sMnozi As String = "4"
        With lGD4
            If (.Text <> "") Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
            .Text = "0"
            ' Each l1 to l5 whose Tag equals "4" adds 4. For example, Tags "4", "2", "4", "6", "4"
            ' give 0+4+4+4 = 12.
            If (l1.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l2.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l3.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l4.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l5.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            SetColor(lGD4, "4")
        End With
        ' lZGD is rebuilt from scratch over all six cells, and empty cells are skipped. The column
        ' total therefore always matches whatever cells are filled, not just the newest one.
        lZGD.Text = "0"
        If (lGD1.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD1.Text))
        If (lGD2.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD2.Text))
        If (lGD3.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD3.Text))
        If (lGD4.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD4.Text))
        If (lGD5.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD5.Text))
        If (lGD6.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD6.Text))
        ' Every one of the eight totals passes through CInt, so each must already hold a number. A
        ' blank one raises an error and control jumps to L0.
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' BrPoteza counts the writes left in the game. At zero, GameOver2 receives both players'
        ' totals and names, and the handler exits before any turn handover.
        BrPoteza = BrPoteza - 1
        If (BrPoteza = 0) Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            ' AddPotez2 receives the clicked cell and the three totals this handler just changed.
            AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        ' Resets lBacanje to 0 and enables cBacaj for the next player's throws.
        lBacanje.Text = 0 : cBacaj.Enabled = True
        ' Setting Upisano makes a second click in the same turn fail the guard near the top.
        Upisano = True
        OcistiSvaPolja()
        ' Hiding pct1 makes every player-one handler refuse input until pct1 is shown again.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Any runtime error lands here. The move is still counted and the turn still passes, and the
' clicked cell is set to "0" as the last step.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        BrPoteza = BrPoteza - 1
        If (BrPoteza = 0) Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        lGD4.Text = "0"
    End Sub

    ''' <summary>
    ''' Mirrors the lGD4 handler with face value 3, one row higher in the same column.
    ''' </summary>
    Private Sub lGD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD3.Click
        On Error GoTo L0
        If (pct1.Visible = False) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If (Upisano) Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If (Najava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        If (SlNajava = True) Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' lGD3 requires lGD4 to be filled, which continues the bottom-up order lGD5, then lGD4,
        ' then lGD3.
        If (lGD4.Text = "") Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        If (l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "") Then
            If (MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then Exit Sub
        End If
        ' With "3", three matching Tags give 9.
        Dim sMnozi As String = "3"
        With lGD3
            If (.Text <> "") Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
            .Text = "0"
            If (l1.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l2.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l3.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l4.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            If (l5.Tag = sMnozi) Then .Text = CStr(CInt(.Text) + CInt(sMnozi))
            SetColor(lGD3, "3")
        End With
        lZGD.Text = "0"
        If (lGD1.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD1.Text))
        If (lGD2.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD2.Text))
        If (lGD3.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD3.Text))
        If (lGD4.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD4.Text))
        If (lGD5.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD5.Text))
        If (lGD6.Text <> "") Then lZGD.Text = CStr(CInt(lZGD.Text) + CInt(lGD6.Text))
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza = BrPoteza - 1
        If (BrPoteza = 0) Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        BrPoteza = BrPoteza - 1
        If (BrPoteza = 0) Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez2(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        End If
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' The "0" is written after the totals and AddPotez2, so lZGD as computed before the error
        ' does not include this cell.
        lGD3.Text = "0"
    End Sub
End Class
