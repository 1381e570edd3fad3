' Handles clicks on four score cells of one column (lSNKenta, lSNFul, lSNKare, lSNYamb) for the
' player whose marker pct1 is showing. Each handler runs the same gate of checks on the shared
' flags Upisano, RightButton, Najava and SlNajava and on the throw counter lBacanje. It then
' scores the dice values held in the Tag of l1 to l5 with the matching Score function and adds the
' result into the column subtotal lZ3SN, the section sum lZbir3 and the grand total lZBIR.
' BrPoteza drops by one on every entry, and GameOver2 runs when it reaches zero; otherwise the
' move is logged with AddPotez2, the throw state and cells are reset and the turn passes by
' swapping pct1 and pct2. Any runtime error jumps to Err1, which ends the turn the same way
' without touching the sums and, unless the game ends there, writes 0 into the cell.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lSNKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSNKenta.Click

        ' Any runtime error from here on, for example CInt failing on non-numeric label text,
        ' jumps to Err1, and that path still uses up the move.
        On Error GoTo Err1

        ' A visible pct1 marks this player's turn, so clicks made during the other player's turn
        ' are refused.
        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano is set at the end of every entry below and blocks a second entry in the same
        ' turn.
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A set RightButton flag turns this click into a silent no-op and is cleared, so it
        ' swallows exactly one click.
        If RightButton Then RightButton = False : Exit Sub
        ' Najava set means some other cell carries the announcement, so this cell cannot take the
        ' entry.
        If Najava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement, entry is allowed only while lBacanje reads "1". The filled-cell
        ' check below applies with or without an announcement.
        If SlNajava = False And Not lBacanje.Text = "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        ' Only an empty cell is free; a 0 written by the error path counts as filled.
        If Not lSNKenta.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        ' PromenaPolja keeps the default MsgBoxResult value, which is not No, when no prompt is
        ' shown, so the entry then goes ahead.
        Dim PromenaPolja As MsgBoxResult

        ' An empty Tag means that die has no value; a single missing die is enough to ask for
        ' confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            PromenaPolja = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If PromenaPolja = MsgBoxResult.No Then Exit Sub


        ' ScoreKenta is the only scorer that also receives the throw number from lBacanje; the
        ' other three get just the five dice.
        lSNKenta.Text = ScoreKenta(lBacanje.Text, CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lSNKenta, "Kenta")

        ' lZ3SN is a running subtotal, e.g. "20" plus a score of "30" gives "50". lZbir3 is then
        ' rebuilt from all eight column subtotals rather than incremented, and lZBIR from the
        ' three section sums.
        lZ3SN.Text = CStr(CInt(lZ3SN.Text) + CInt(lSNKenta.Text))
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' BrPoteza counts the entries left; at 0 the game ends with this player's total and l1ZBIR
        ' for the opponent, and the exit skips the sound, the move log and the turn handover.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' AddPotez2 receives the clicked cell and the three sum labels it changed; the other
        ' arguments are fixed and match in all four handlers.
        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' The integer 0 is stored as the text "0", so the unannounced-entry check no longer passes
        ' on this value.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        ' Cells are cleared before the markers swap, which hands the turn to the player shown by
        ' pct2.
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
Err1:
        ' This path repeats the turn-ending steps but skips the sums, so the failed cell adds
        ' nothing to lZ3SN, lZbir3 or lZBIR.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' The cell is marked filled only after the handover; when the game ended just above, this
        ' line is not reached.
        lSNKenta.Text = "0"
    End Sub
    Private Sub lSNFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSNFul.Click

        On Error GoTo Err1

        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton Then RightButton = False : Exit Sub
        If Najava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And Not lBacanje.Text = "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        If Not lSNFul.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub


        Dim PromenaPolja As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            PromenaPolja = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If PromenaPolja = MsgBoxResult.No Then Exit Sub

        ' The same gate and dice prompt as lSNKenta_Click apply, but ScoreFul receives only the
        ' five dice.
        lSNFul.Text = ScoreFul(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lSNFul, "Ful")

        ' The Ful score joins the shared column subtotal, and both higher sums are recomputed from
        ' their parts.
        lZ3SN.Text = CStr(CInt(lZ3SN.Text) + CInt(lSNFul.Text))
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub


        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
Err1:
        ' As in the other handlers, an error still ends the turn and counts the move, and the cell
        ' then reads 0.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        lSNFul.Text = "0"
    End Sub
    Private Sub lSNKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lSNKare.Click

        On Error GoTo Err1

        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton Then RightButton = False : Exit Sub
        If Najava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And Not lBacanje.Text = "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        If Not lSNKare.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub


        Dim PromenaPolja As MsgBoxResult
        ' Unlike the other three handlers, the prompt appears only when every die Tag is empty, so
        ' a partial selection is scored without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            PromenaPolja = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If PromenaPolja = MsgBoxResult.No Then Exit Sub

        ' ScoreKare receives the Tags as text, including any empty ones left by a partial
        ' selection.
        lSNKare.Text = ScoreKare(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lSNKare, "Kare")

        lZ3SN.Text = CStr(CInt(lZ3SN.Text) + CInt(lSNKare.Text))
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        Exit Sub
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' The Kare cell receives 0 here after an error, which keeps it from being filled again.
        lSNKare.Text = ("0")
    End Sub
    Private Sub lSNYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNYamb.Click

        On Error GoTo Err1

        If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton Then RightButton = False : Exit Sub
        If Najava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = False And Not lBacanje.Text = "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : Exit Sub
        If Not lSNYamb.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

        Dim PromenaPolja As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            PromenaPolja = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If PromenaPolja = MsgBoxResult.No Then Exit Sub

        ' ScoreYamb is reached only after the full-dice prompt was skipped or answered Yes.
        lSNYamb.Text = ScoreYamb(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(lSNYamb, "Yamb")

        lZ3SN.Text = CStr(CInt(lZ3SN.Text) + CInt(lSNYamb.Text))
        lZbir3.Text = CStr(CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        BrPoteza -= 1
        ' The final entry ends the game here, so the state resets below never run for that last
        ' move.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub


        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True

        ' The Yamb cell becomes 0 after a failed entry unless GameOver2 already ended the game.
        lSNYamb.Text = "0"
    End Sub

End Class
