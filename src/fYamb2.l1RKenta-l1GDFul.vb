' Handles clicks on four of the second player's score cells in the third section: Kenta in the R
' column and Ful in the D, S and GD columns. Each handler runs the same checks: the turn
' indicator, one entry per turn, an empty cell, no announcement pending, and any rule specific to
' its column. It then scores the selected dice, adds the score to that column's subtotal and
' rebuilds the section total and the grand total. It then spends one move from the shared BrPoteza
' counter, and the game ends through GameOver2 when that counter reaches zero. Otherwise it
' records the move with AddPotez2 and hands the turn to the first player by resetting the roll,
' clearing the dice and swapping pct2 for pct1. A runtime error jumps to PROBLEM, which still
' spends the move and hands over the turn, leaving "0" in the cell.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a Kenta score into the R column, which accepts a score only right after the first
    ''' roll.
    ''' </summary>
    Private Sub l1RKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RKenta.Click
        ' Any runtime error from here on, including CInt on a blank or non-numeric label,
        ' transfers to PROBLEM, so the move is still consumed.
        On Error GoTo PROBLEM
        ' A visible pct2 marks the second player's turn; in a single-line If, MsgBox and Exit Sub
        ' both run only when the condition holds.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano is set after every entry and blocks a second entry until the flag is cleared
        ' elsewhere.
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1RKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        ''provera najave
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' While either announcement flag is set, this cell refuses the entry.
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' lBacanje holds the roll count as text, so before any roll ("0") and after a second or
        ' third roll the click is refused.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' An empty Tag means an unselected die; answering Yes carries on and passes the blank tags
        ' to scoring, while No leaves everything unchanged.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then If MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub

        ' ScoreKenta also receives the roll count, unlike ScoreFul in the other handlers.
        l1RKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1RKenta, "Kenta")
        ' The labels are parsed with CInt and the integer sum is written back as text; for
        ' example, a subtotal of "12" plus a score of "35" gives "47".
        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RKenta.Text)
        ' The section total is rebuilt from all eight column subtotals instead of being
        ' incremented, so it always matches them.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' The second player's grand total is the sum of the three section totals.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move the game ends here, skipping the sound, the move record and the
        ' handover; lZBIR is passed as the first player's total.
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' Records the move with the clicked cell, the column subtotal and both totals it changed.
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resetting the roll count to 0 and re-enabling the roll button starts the next roll
        ' cycle.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Swapping the indicators passes the turn, so the check on pct2 now refuses further clicks
        ' from this player.
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The error path repeats the handover without recomputing subtotals, which keep whatever values
' they held when the error occurred.
PROBLEM:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' "0" is written only after the handover; if the move count reached zero above, the
        ' handler has already exited and the cell is left unchanged.
        l1RKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes a Ful score into the D column, allowed only once l1DKenta holds a value.
    ''' </summary>
    Private Sub l1DFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DFul.Click
        On Error GoTo PROBLEM
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        ''provera najave
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' An empty l1DKenta means this cell is not yet reachable in the column's order.
        If l1DKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then If MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        ' ScoreFul takes only the five dice tags, not the roll count.
        l1DFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DFul, "Ful")
        ' Adds to the D column subtotal, which feeds the l1Zbir3 sum on the next line.
        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1DFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
PROBLEM:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1DFul.Text = "0"
    End Sub

    ''' <summary>
    ''' A Ful score in the S column has no order or roll-count rule, only the common checks.
    ''' </summary>
    Private Sub l1SFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SFul.Click
        On Error GoTo PROBLEM
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1SFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        ''provera najave
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then If MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        l1SFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1SFul, "Ful")
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1SFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
PROBLEM:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1SFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes a Ful score into the GD column, gated on l1GDKenta already holding a value.
    ''' </summary>
    Private Sub l1GDFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GDFul.Click
        On Error GoTo PROBLEM
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDFul.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        ''provera najave
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' An empty l1GDKenta blocks this cell until that entry is made.
        If l1GDKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then If MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        l1GDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GDFul, "Ful")
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GDFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
PROBLEM:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then Call GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, the cell gets "0" only when the error path did not end the
        ' game.
        l1GDFul.Text = "0"
    End Sub
End Class
