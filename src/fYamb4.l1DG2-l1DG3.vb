' Implements the click handlers for two score cells of player two's first column, which hold the
' sum of the dice showing 2 and 3. Each handler checks turn and field state, adds up the matching
' dice from the Tag values of l1 to l5, and writes the result into the cell. It then recomputes
' the column's subtotal with its bonus and the grand totals, and lowers the shared BrPoteza
' counter. It records the move with AddPotez4, clears the dice and passes the turn to player one
' by swapping pct2 and pct1. An error jumps to Err, which runs the same end-of-turn steps and then
' leaves the cell at "0".
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills l1DG2 with the sum of the dice showing 2, but only if the cell is empty and l1DG1
    ''' above it is already filled.
    ''' </summary>
    Private Sub l1DG2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DG2.Click
        On Error GoTo Err
        Dim msr As MsgBoxResult
        ' Each guard shows a message and leaves with no state changed: the turn must be player
        ' two's (pct2 visible), with no entry yet this turn and no announced or directed field
        ' pending.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Cells in this column must be filled in order, so the cell above has to hold a value
        ' first.
        If l1DG1.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' The Yes/No prompt appears only when no die is selected; otherwise msr keeps its default
        ' value of 0, which is not No, so the check below lets the entry go ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msr = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msr = MsgBoxResult.No Then Exit Sub
        Dim zbir As String = "2"
        With l1DG2
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starts the cell at 0 and adds 2 for each die whose Tag equals "2". For example, Tags
            ' "2","2","5","2","1" give 0, 2, 4, 4, 6, 6, so the cell reads 6; with no matching die
            ' it stays 0.
            .Text = "0"
            If l1.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l2.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l3.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l4.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l5.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            Call SetColor(l1DG2, "2")
        End With
        ' Rebuilds the column subtotal from scratch each time and skips empty cells, so the result
        ' stays correct in any fill order.
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        ' The +30 bonus applies only when all six cells are filled. For example, 3+6+9+12+15+18 =
        ' 63 is at least 60, so l1ZDG becomes 93, while a total of 59 gets no bonus.
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And _
        l1DG5.Text <> "" And l1DG6.Text <> "" Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        ' l1Zbir1 adds up the eight column totals, and every one of those labels must hold numeric
        ' text, or CInt raises an error and control jumps to Err.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + _
            CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the moves left; reaching 0 ends the game through GameOver4 with both
        ' players' totals and names, skipping the turn reset below.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        ' Logs the move with the clicked label, the column subtotal and the player's totals for
        ' AddPotez4 to use.
        Call AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Upisano blocks a second entry until it is cleared elsewhere; the throw counters and
        ' buttons are reset for the next player.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Hands the turn to player one, so player two's handlers now stop at the first guard.
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' With two moves left, CheckDirigovana can give the turn straight back to player two, who
        ' still has one announced field to fill.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The error path repeats the full end-of-turn sequence, so a failed calculation still uses up the
' move and passes the turn.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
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
        ' Runs only when the game did not end; it sets the cell to "0" whatever partial value the
        ' failed calculation left.
        l1DG2.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1DG2_Click, but for the dice showing 3; l1DG2 must be filled before this cell
    ''' can be used.
    ''' </summary>
    Private Sub l1DG3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DG3.Click
        On Error GoTo Err
        Dim msr As MsgBoxResult
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If l1DG2.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msr = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msr = MsgBoxResult.No Then Exit Sub
        ' Example: Tags "3","1","3","3","6" give 3+3+3, so the cell reads 9.
        Dim zbir As String = "3"
        With l1DG3
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l2.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l3.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l4.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            If l5.Tag = zbir Then .Text = CInt(.Text) + CInt(zbir)
            Call SetColor(l1DG3, "3")
        End With
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And _
        l1DG5.Text <> "" And l1DG6.Text <> "" Then
            ' Even when this cell is not the last one filled, the bonus is checked again once all
            ' six cells hold values.
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + _
            CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        ' The game ends here with no sound, log entry or dice reset when this was the last move.
        If BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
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
        Exit Sub
' As in the handler above, an error still uses up the move and passes the turn.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        Call sndPlay("upis.wav")
        Call AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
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
        ' Writes "0" into the cell once the error path has passed the turn on.
        l1DG3.Text = "0"
    End Sub

End Class
