' Scores the Kenta row in four score-sheet columns when the player clicks the matching cell. Each
' handler runs the same pipeline: it rejects the click if a write already happened this turn, if
' the cell is filled, or if an announcement flag is set, and three of the columns also require
' their Triling or Ful cell with the same prefix to be filled first. It then scores the selected
' dice with ScoreKenta, adds the value to the column subtotal, and rebuilds the section and grand
' totals. Each write uses one of the moves counted in BrPoteza. Unless the game ends, the handler
' closes the turn by resetting the throw count, re-enabling the throw button, setting Upisano and
' clearing the dice. A runtime error still closes the turn, but it writes "0" into the cell.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Column S has no order check, so its Kenta cell can be filled whenever the general guards
    ''' pass, unlike the GD, DG and G handlers below.
    ''' </summary>
    Private Sub lSKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSKenta.Click
        On Error GoTo Err_Handler
        Dim strOdg As MsgBoxResult
        ' Upisano is set at the end of each write, so a second click in the same turn stops here
        ' before anything changes.
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If lSKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' Both announcement flags block the write with the same message, so while either is set
        ' this cell cannot be chosen.
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' Or evaluates all five Tag checks, and an empty Tag on any die asks for confirmation.
        ' When every die has a Tag, no box is shown and strOdg keeps its default value 0, which is
        ' not MsgBoxResult.No, so the write continues.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then strOdg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If strOdg = MsgBoxResult.No Then Exit Sub
        ' The score comes from ScoreKenta, using the throw count in lBacanje and the five die
        ' Tags; the result is stored as text and read back with CInt on the next line.
        lSKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSKenta, "Kenta")
        ' For example, if lZ3S shows 10 and the cell receives 45, lZ3S becomes 55; the Integer sum
        ' is converted back to text on assignment.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSKenta.Text)
        ' The section total is rebuilt from all eight column subtotals rather than incremented, so
        ' it matches whichever subtotal just changed.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' The grand total is the sum of the three section totals, so 120 + 80 + 55 gives 255.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' When the last move is used, GameOver receives the final total and the player name, and
        ' the handler exits, skipping the sound, the move record and the turn reset.
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez1 receives the form, the clicked cell and the three totals this write changed;
        ' the remaining arguments are fixed for this row.
        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resetting the throw count and re-enabling cBacaj starts the next turn; Upisano then
        ' blocks further writes in this turn.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Any runtime error above, such as CInt failing on a non-numeric label, lands here. The turn is
' still consumed and closed exactly like a normal write, so the move count keeps falling.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The cell is forced to "0" only after the reset, and the subtotals and totals keep
        ' whatever values they had when the error occurred. If the game ended just above, this
        ' line is not reached.
        lSKenta.Text = "0"
    End Sub

    Private Sub lGDKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGDKenta.Click
        On Error GoTo Err_Handler
        Dim strOdg As MsgBoxResult
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If lGDKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' In the GD column, the Kenta cell is accepted only once lGDTriling holds a value.
        If lGDTriling.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then strOdg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If strOdg = MsgBoxResult.No Then Exit Sub
        lGDKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDKenta, "Kenta")
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lGDKenta.Text = "0"
    End Sub

    Private Sub lDGKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGKenta.Click
        On Error GoTo Err_Handler
        Dim strOdg As MsgBoxResult
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If lDGKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' The DG column requires lDGFul to be filled before Kenta.
        If lDGFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then strOdg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If strOdg = MsgBoxResult.No Then Exit Sub
        lDGKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGKenta, "Kenta")
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lDGKenta.Text = "0"
    End Sub

    Private Sub lGKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGKenta.Click
        On Error GoTo Err_Handler
        Dim strOdg As MsgBoxResult
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly) : Exit Sub
        If lGKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly) : Exit Sub
        ' The G column requires lGFul to be filled before Kenta.
        If lGFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then strOdg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If strOdg = MsgBoxResult.No Then Exit Sub
        lGKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGKenta, "Kenta")
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lGKenta.Text = "0"
    End Sub

End Class
