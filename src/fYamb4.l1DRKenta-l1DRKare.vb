' Lets the second player write a score into one of three cells (Kenta, Ful, Kare) of a column that
' accepts only the cell whose text is "D" while Dirigovano is set, then recomputes that player's
' totals and passes the turn. All three handlers take the same path: guard checks that show a
' message and exit, an optional confirmation about unselected dice, scoring through a helper,
' recomputing the totals, counting down BrPoteza, recording the move with AddPotez4, and resetting
' dice, roll counters and announcement state. They share form-level state with other handlers:
' Upisano, Najava, Dirigovano, BrPoteza and bVecSeMenja. Whose turn it is follows from which of
' pct1 and pct2 is visible. A runtime error anywhere in a handler jumps to its Err1 block, which
' ends the turn the same way and leaves the cell at "0".
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in order and the first one that fails exits without changing any state. It is
    ''' the second player's turn only while pct2 is visible.
    ''' </summary>
    Private Sub l1DRKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DRKenta.Click

        ' DialogR is assigned only when the prompt appears; otherwise it keeps the enum default of
        ' 0, which is not MsgBoxResult.No, so the write goes ahead.
        Dim DialogR As MsgBoxResult
        On Error GoTo Err1
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Only the cell whose text is "D" accepts the write; clicking any other cell here only
        ' shows a message.
        If Dirigovano = True And l1DRKenta.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Any die with an empty Tag counts as unselected, so one missing die is enough to trigger
        ' the confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            DialogR = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If DialogR = MsgBoxResult.No Then
            Exit Sub
        End If
        ' ScoreKenta also receives the roll count from lBacanje. Example: if it returns 66 and
        ' l1Z3SN held 40, l1Z3SN becomes 106.
        l1DRKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag) : l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1DRKenta.Text)
        ' The column subtotal is rebuilt from eight cells rather than adjusted. CInt on empty or
        ' non-numeric label text throws, which jumps to Err1.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the writes left. At zero, GameOver4 gets both totals and names and the
        ' handler exits before any sound, move recording or reset.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        ' AddPotez4 receives the clicked cell and the three total labels this write changed.
        sndPlay("upis.wav") : AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        ' Clearing Dirigovano makes the guard above reject further writes to this column until a
        ' cell is marked again.
        Dirigovano = False : lDirigovana.Text = "Nema" : l1DRKenta.ForeColor = Color.Yellow
        ' Upisano = True makes the guard above reject a second write in the same turn.
        SetColor(l1DRKenta, "Kenta") : Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
        ' The turn passes to the first player. The dice lose text, Tag and Image, so the next
        ' selection check starts from five empty tags.
        pct2.Visible = False : pct1.Visible = True : lBacanje.Tag = "" : cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        ' With exactly two writes left and CheckDirigovana returning True, the visibility swap is
        ' undone and the second player moves again.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
Err1:
        ' Err1 repeats the turn-ending steps but skips SetColor, so a failed write still takes a
        ' move and passes the turn.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav") : AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Dirigovano = False : lDirigovana.Text = "Nema" : l1DRKenta.ForeColor = Color.Yellow
        Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True : lBacanje.Tag = "" : cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' "0" is written last, after the turn has passed. On the final move, the GameOver4 exit
        ' above skips this line.
        l1DRKenta.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the Kenta handler, for the l1DRFul cell.
    ''' </summary>
    Private Sub l1DRFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DRFul.Click

        Dim DialogR As MsgBoxResult
        On Error GoTo Err1
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True And l1DRFul.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' As for Kenta, one unselected die is enough to trigger the confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            DialogR = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If DialogR = MsgBoxResult.No Then
            Exit Sub
        End If
        ' ScoreFul takes only the five dice tags. Example: a result of 38 on a subtotal of 106
        ' leaves l1Z3SN at 144.
        l1DRFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag) : l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1DRFul.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        ' Reaching zero here ends the game before this cell's colour or the dice are reset.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav") : AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Dirigovano = False : lDirigovana.Text = "Nema" : l1DRFul.ForeColor = Color.Yellow
        ' SetColor receives the cell and the "Ful" key; the error path never calls it.
        SetColor(l1DRFul, "Ful") : Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True : lBacanje.Tag = "" : cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        ' Lets the second player keep the turn under the same two-writes-left rule as the Kenta
        ' handler.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
Err1:
        ' A failure in ScoreFul or in a CInt conversion lands here.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav") : AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Dirigovano = False : lDirigovana.Text = "Nema" : l1DRFul.ForeColor = Color.Yellow
        Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True : lBacanje.Tag = "" : cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' Leaves the cell showing "0" once the error path has finished.
        l1DRFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the Kenta handler, for the l1DRKare cell, with a looser dice check.
    ''' </summary>
    Private Sub l1DRKare_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DRKare.Click

        Dim DialogR As MsgBoxResult
        On Error GoTo Err1
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True And l1DRKare.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The condition uses And, so the prompt appears only when all five dice are unselected. A
        ' partial selection is scored without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' Chr(13) & Chr(10) splits the message over two lines.
            DialogR = MsgBox("Niste izabrali nijednu kockicu!" & Chr(13) & Chr(10) & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If DialogR = MsgBoxResult.No Then
            Exit Sub
        End If
        ' ScoreKare takes only the five dice tags. Its result goes into the same l1Z3SN subtotal
        ' as the other two cells.
        l1DRKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag) : l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1DRKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        ' As in the other handlers, the last write exits straight after GameOver4.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav") : AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Dirigovano = False : lDirigovana.Text = "Nema" : l1DRKare.ForeColor = Color.Yellow
        ' SetColor gets the "Kare" key here; the Err1 block below does not call it.
        SetColor(l1DRKare, "Kare") : Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True : lBacanje.Tag = "" : cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        ' The two-writes-left check gives the second player the turn back when CheckDirigovana
        ' returns True.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
Err1:
        ' Err.Description comes from whatever step raised the error, for example a failed CInt on
        ' a total label.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav") : AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0 : lBacanje1.Text = 0 : cBacaj.Enabled = True : cBacaj1.Enabled = True
        Dirigovano = False : lDirigovana.Text = "Nema" : l1DRKare.ForeColor = Color.Yellow
        Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
        pct2.Visible = False : pct1.Visible = True : lBacanje.Tag = "" : cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False : pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' The failed write is shown as "0" in the cell after the turn has already passed.
        l1DRKare.Text = "0"
    End Sub

End Class
