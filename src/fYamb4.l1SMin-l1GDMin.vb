' Click handlers that write a score into a Min cell on the second player's sheet, one for the l1S
' column and one for the l1GD column. Each checks that it is that player's turn and that the cell
' may be filled, stores the sum of the five selected dice, scores the column once its Max, Min and
' 1 cells are all filled, and refreshes the running totals. Each then counts down BrPoteza, ending
' the game at zero, records the move through AddPotez4, clears the dice and passes the turn to the
' first player. When BrPoteza is 2 and CheckDirigovana returns true, the turn goes back to the
' second player. A runtime error runs the same turn-ending steps and leaves the cell at 0.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1SMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SMin.Click
        ' A runtime error below, such as CInt failing on empty or non-numeric text, jumps to
        ' Err_Handler, which still ends the turn.
        On Error GoTo Err_Handler

        ' pct2 being visible marks the second player's turn. Each guard shows a message and leaves
        ' without changing any state.
        If Not (pct2.Visible) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If (Upisano) Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1SMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub

        ' An empty Tag means that die was not chosen, and all five must hold a value before a sum
        ' is taken.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        ' Tags hold the die values as text, so for example tags 2, 3, 3, 5 and 6 store 19.
        l1SMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag) 'Suma kockica


        SetColor(l1SMin, "Min")

        ' The column score needs Max, Min and the 1 cell together. Until all three are filled,
        ' l1Z2S keeps its previous text and the totals are still recomputed from it.
        If l1SMax.Text <> "" And l1SMin.Text <> "" And l1S1.Text <> "" Then
            ' A Min not below Max scores 0 for the column, and so does a 1 cell holding 0.
            If CInt(l1SMin.Text) >= CInt(l1SMax.Text) Then l1Z2S.Text = "0" : GoTo ms

            If l1S1.Text = "0" Then l1Z2S.Text = "0" : GoTo ms

            ' With Max 28, Min 8 and a 1 cell of 3, the score is (28 - 8) * 3 = 60, which the
            ' bonus on the next line raises to 90. Max 25, Min 10 and a 1 cell of 2 give 30, with
            ' no bonus.
            l1Z2S.Text = (CInt(l1SMax.Text) - CInt(l1SMin.Text)) * CInt(l1S1.Text)
            If CInt(l1Z2S.Text) >= 60 Then l1Z2S.Text = CInt(l1Z2S.Text) + 30
        End If

ms:
        ' All eight Z2 labels must hold numbers here, because CInt of empty text throws and sends
        ' control to Err_Handler.
        l1Zbir2.Text = (CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + _
                        CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the remaining writes. The write that brings it to zero ends the game
        ' with both totals and both names, and skips the reset below.
        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' Records the move with the column score cell and the two totals it changed, passing the
        ' new score text.
        AddPotez4(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False) 'Ponisti potez
        ' Resets both throw counters and re-enables both throw buttons for the next turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Upisano makes the second guard reject any further write from this handler.
        Upisano = True
        OcistiSvaPolja()

        bVecSeMenja = True
        ' The turn passes to the first player. Clearing the dice text, tags and images makes the
        ' five-dice check fail until new dice are chosen.
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"

        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' The double negation reduces to BrPoteza = 2, and only then may CheckDirigovana hand the
        ' turn back to the second player.
        If Not (BrPoteza <> 2) = True Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub

Err_Handler:
        ' The handler repeats the normal turn-ending steps, so a failed write still uses up a
        ' move.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2S, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2S.Text, False) 'Ponisti potez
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
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"

        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If Not (BrPoteza <> 2) = True Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' The cell is set to 0 only after those steps, which marks it as filled. When the game
        ' ends inside the handler, this line is not reached.
        l1SMin.Text = "0"


    End Sub

    Private Sub l1GDMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GDMin.Click
        On Error GoTo Err_Handler

        If Not (pct2.Visible) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If (Upisano) Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If l1GDMin.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        ' Same flow as the l1S handler, but the value goes into l1GDMin and the column score into
        ' l1Z2GD.
        l1GDMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag) 'Suma kockica

        SetColor(l1GDMin, "Min")
        ' With Max 26, Min 6 and a 1 cell of 4, the score is 20 * 4 = 80. That is at least 60, so
        ' 110 is stored.
        If l1GDMax.Text <> "" And l1GDMin.Text <> "" And l1GD1.Text <> "" Then
            If CInt(l1GDMin.Text) >= CInt(l1GDMax.Text) Then l1Z2GD.Text = "0" : GoTo GDmin1

            If l1GD1.Text = "0" Then l1Z2GD.Text = "0" : GoTo GDmin1

            l1Z2GD.Text = (CInt(l1GDMax.Text) - CInt(l1GDMin.Text)) * CInt(l1GD1.Text)
            If CInt(l1Z2GD.Text) >= 60 Then l1Z2GD.Text = CInt(l1Z2GD.Text) + 30
        End If

GDmin1:
        ' l1Z2GD is one of the eight terms, so the new column score reaches l1Zbir2 and then
        ' l1ZBIR.
        l1Zbir2.Text = (CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + _
                        CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text))
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        ' AddPotez4 receives l1Z2GD and its text as the changed score cell.
        AddPotez4(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False) 'Ponisti potez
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
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"

        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' The same BrPoteza = 2 check decides whether CheckDirigovana can keep the second player
        ' on turn.
        If Not (BrPoteza <> 2) = True Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub

Err_Handler:
        ' As in the l1S handler, the error is shown and the turn is ended anyway.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z2GD, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2GD.Text, False) 'Ponisti potez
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
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"

        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        If Not (BrPoteza <> 2) = True Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' The l1GD Min cell ends as 0 after a failed write, so its own guard will reject it from
        ' then on.
        l1GDMin.Text = "0"

    End Sub
End Class
