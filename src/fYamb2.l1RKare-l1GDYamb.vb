' Handles the second player's clicks on four cells of the third score section: l1RKare and the
' Yamb cells l1DYamb, l1SYamb and l1GDYamb. Each handler checks the turn state, scores the dice
' selected through the Tag values of l1 to l5 with ScoreKare or ScoreYamb, and adds the result to
' its column subtotal. It then recomputes the section total and the player's grand total. Next it
' counts down BrPoteza, ending the game through GameOver2 at zero, or otherwise records the move
' with AddPotez2, resets the roll state and passes the turn by swapping pct2 and pct1. The
' form-level flags Upisano, Najava and SlNajava gate every handler, and a runtime error still ends
' the turn with the cell set to "0".
Option Explicit On

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The l1RKare cell accepts a write only right after the first roll of the turn (lBacanje is
    ''' "1"), and unlike the D and GD handlers it needs no other cell filled first.
    ''' </summary>
    Private Sub l1RKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RKare.Click
        Dim x As MsgBoxResult
        ' Any runtime error below, such as CInt on a label whose text is not a number, jumps to
        ' Err, which still ends the turn.
        On Error GoTo Err
        ' A visible pct2 marks the second player's turn; each guard shows a message and leaves
        ' before any state changes.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1RKare.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' Kare asks only when no die is selected at all; when the prompt is skipped, x keeps its
        ' default value, which is not No, so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then x = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If x = MsgBoxResult.No Then Exit Sub
        ' Each die label's Tag carries its value into the scoring function, so unselected dice
        ' pass an empty Tag.
        l1RKare.Text = ScoreKare(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1RKare, "Kare")
        ' Adds the new score to the column subtotal, for example "12" plus a score of "30" gives
        ' "42".
        l1Z3R.Text = CStr(CInt(l1Z3R.Text) + CInt(l1RKare.Text))
        ' The section total is the sum of all eight column subtotals, so every subtotal label must
        ' hold a number or CInt raises and control goes to Err.
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        ' The grand total sums the three section totals and is computed before the move count, so
        ' GameOver2 receives the final score.
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        ' When the counter reaches zero, GameOver2 gets both totals and both player names, and the
        ' turn hand-off below is skipped.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        ' AddPotez2 receives the form, the clicked cell and the three updated totals; its
        ' remaining arguments are the same in all four handlers.
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resets the roll count and re-enables cBacaj so the next player starts a new roll
        ' sequence.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano makes the check at the top of each handler refuse a second write in this turn.
        Upisano = True
        OcistiSvaPolja()
        ' Swapping visibility passes the turn; with pct2 hidden, the first guard rejects further
        ' clicks on this player's cells.
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The error path repeats the turn ending, so a failed write still uses up a move and passes the
' turn; if BrPoteza reaches zero here, the game ends before the cell is set.
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' Set last, after OcistiSvaPolja, so the failed cell shows "0" and the filled-cell guard
        ' rejects it from then on.
        l1RKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as l1RKare_Click, but there is no roll-number limit and l1DKare must already be
    ''' filled, so this column fills in a fixed order.
    ''' </summary>
    Private Sub l1DYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DYamb.Click
        Dim x As MsgBoxResult
        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DYamb.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1DKare.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' Yamb prompts when any die is unselected, not only when none are.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If x = MsgBoxResult.No Then Exit Sub
        ' The score text must convert with CInt on the next line, or the error path replaces it
        ' with "0".
        l1DYamb.Text = ScoreYamb(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1DYamb, "Yamb")
        l1Z3D.Text = CStr(CInt(l1Z3D.Text) + CInt(l1DYamb.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1DYamb.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow for l1SYamb, with neither a roll-number limit nor a required earlier cell, so it
    ''' can be written after any roll.
    ''' </summary>
    Private Sub l1SYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SYamb.Click
        Dim x As MsgBoxResult
        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1SYamb.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If x = MsgBoxResult.No Then Exit Sub
        l1SYamb.Text = ScoreYamb(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1SYamb, "Yamb")
        l1Z3S.Text = CStr(CInt(l1Z3S.Text) + CInt(l1SYamb.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        ' l1Z3S is the subtotal this cell feeds, and AddPotez2 gets that same label.
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1SYamb.Text = "0"
    End Sub
    ''' <summary>
    ''' l1GDYamb can be written only after l1GDKare is filled, like the D column handler, and
    ''' without a roll-number limit.
    ''' </summary>
    Private Sub l1GDYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GDYamb.Click
        Dim x As MsgBoxResult
        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDYamb.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1GDKare.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then x = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If x = MsgBoxResult.No Then Exit Sub
        l1GDYamb.Text = ScoreYamb(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1GDYamb, "Yamb")
        ' The GD column keeps its own subtotal in l1Z3GD, which is also one of the eight terms of
        ' the section total.
        l1Z3GD.Text = CStr(CInt(l1Z3GD.Text) + CInt(l1GDYamb.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub '-------------------------------------------------------УПИС-----------------------------------------------------------
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, the cell gets "0" only when no game-over exit happened earlier
        ' in the error path.
        l1GDYamb.Text = "0"
    End Sub
End Class
