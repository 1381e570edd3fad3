' Handles clicks on the second player's Triling and Kenta cells in four columns, and every handler
' follows the same pipeline. A click is rejected unless pct2 is visible, Upisano is False, the
' cell is empty, neither Najava nor SlNajava is set, and the column's own ordering rule holds. The
' score from ScoreTriling or ScoreKenta goes into the cell and is added to that column's l1Z3
' subtotal; l1Zbir3 and l1ZBIR are then rebuilt from their parts. BrPoteza is decremented next. At
' zero, GameOver2 ends the game; otherwise the move is logged with AddPotez2, the roll state is
' reset and the turn passes to pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1DGTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DGTriling.Click

        ' Any runtime error, such as CInt failing on non-numeric cell text, jumps to Err. That
        ' path still ends the turn and leaves the cell holding 0.
        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DGTriling.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' In this column Triling can be written only after Kenta is filled, so an empty l1DGKenta
        ' blocks the click.
        If l1DGKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        ' vv keeps its default value unless the prompt below runs, so it can equal No only when
        ' the player actually answers No.
        Dim vv As MsgBoxResult

        ' The prompt appears only when all five dice tags are empty; selecting even one die skips
        ' it and scoring goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then vv = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If vv = MsgBoxResult.No Then Exit Sub

        l1DGTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DGTriling, "Triling")

        ' Worked example: if l1Z3DG holds 12 and the cell scores 18, the subtotal becomes 30, and
        ' l1Zbir3 then adds that to the other seven column subtotals.
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGTriling.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' l1ZBIR is rebuilt from the three section sums rather than incremented, so it always
        ' matches whatever l1Zbir1, l1Zbir2 and l1Zbir3 hold at this moment.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        ' When this was the last move, the game ends here, and the sound, move log and turn switch
        ' below are skipped.
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Setting lBacanje to 0 and enabling cBacaj lets the next player start rolling, while
        ' Upisano blocks a second write in the same turn.
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the turn-ending steps, so the player loses the move rather than
        ' keeping the turn. If BrPoteza reaches 0 here, the exit happens before the cell is set to
        ' 0.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True

        ' The cell receives 0 only after the turn has already passed to the other player and the
        ' move has been logged.
        l1DGTriling.Text = "0"
    End Sub

    Private Sub l1GTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GTriling.Click

        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GTriling.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' Same ordering rule as the DG column: l1GKenta must already be filled before this Triling
        ' can be written.
        If l1GKenta.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim vv As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then vv = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If vv = MsgBoxResult.No Then Exit Sub

        l1GTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GTriling, "Triling")

        ' Only l1Z3G changes here; the other seven subtotals are reread unchanged so that l1Zbir3
        ' picks up the new value.
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1GTriling.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True

        l1GTriling.Text = "0"
    End Sub

    Private Sub l1RTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RTriling.Click

        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1RTriling.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' This column takes no ordering rule from a neighbouring cell. Instead, the write is
        ' allowed only while lBacanje reads exactly "1", that is, right after the first throw.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        Dim vv As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then vv = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If vv = MsgBoxResult.No Then Exit Sub

        l1RTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1RTriling, "Triling")

        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RTriling.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True

        l1RTriling.Text = "0"
    End Sub

    Private Sub l1DKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DKenta.Click

        On Error GoTo Err
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1DKenta.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Kenta in this column requires the Triling cell of the same column to be filled first,
        ' the reverse of the order used by the DG and G columns.
        If l1DTriling.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim vv As MsgBoxResult
        ' Unlike the Triling handlers, this prompt appears when any one of the five tags is empty,
        ' not only when all of them are.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then vv = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If vv = MsgBoxResult.No Then Exit Sub

        ' ScoreKenta also receives lBacanje.Text, so the current throw count is passed along with
        ' the five dice tags.
        l1DKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DKenta, "Kenta")
        ' Kenta in the D column adds into the same l1Z3D subtotal that the D column's other cells
        ' feed, before the section and grand totals are rebuilt.
        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1DKenta.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        AddPotez2(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False : pct1.Visible = True

        ' On error the Kenta cell is left holding 0, so the emptiness check at the top of this
        ' handler treats it as filled on later clicks.
        l1DKenta.Text = "0"
    End Sub

End Class
