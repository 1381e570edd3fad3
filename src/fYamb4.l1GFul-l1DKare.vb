' Handles clicks on three scoring cells: l1GFul and l1RFul, which take a ScoreFul result, and
' l1DKare, which takes a ScoreKare result. Each handler runs the same chain of guards and scores
' the Tags of l1 through l5. It adds the score to a column subtotal, rebuilds l1Zbir3 and the
' grand total l1ZBIR, then counts BrPoteza down. At zero GameOver4 ends the game; otherwise
' AddPotez4 records the move, the roll state is cleared and visibility passes from pct2 to pct1.
' Upisano, Najava, Dirigovano, BrPoteza and bVecSeMenja are form-level state shared with the rest
' of fYamb4.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a ScoreFul result into l1GFul, but only once l1Gkare already holds a value, so the
    ''' cells of this column fill in a fixed order.
    ''' </summary>
    Private Sub l1GFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GFul.Click
        ' Stays at its default of zero unless the confirmation prompt is shown, so the No test
        ' below stops the entry only when the user actually answered No.
        Dim iret As MsgBoxResult

        ' Any runtime error after this point, such as CInt on non-numeric label text, jumps to
        ' Dir_Err, which still ends the turn and leaves "0" in the cell.
        On Error GoTo Dir_Err
        ' Entries are accepted only while pct2 is visible; the end of this handler hides pct2 and
        ' shows pct1, so further clicks stop here.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Each handler here sets Upisano to True after an entry that does not end the game, so a
        ' second click in the same turn is refused until other code clears the flag.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1GFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' While Najava or Dirigovano is set, this cell cannot be chosen; these guards return
        ' before any state changes.
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1Gkare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Or evaluates every operand, and a single empty Tag is enough to ask for confirmation; a
        ' Yes answer scores whatever Tags are present.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            iret = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If iret = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The score goes into the cell first because the subtotal line reads it back with CInt;
        ' for example, a subtotal of 30 and a result of "28" give 58.
        l1GFul.Text = ScoreFul(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1GFul, "Ful")
        l1Z3G.Text = CStr(CInt(l1Z3G.Text) + CInt(l1GFul.Text))

        ' l1Zbir3 is rebuilt from all eight column subtotals rather than incremented, and l1ZBIR
        ' is then the sum of the three section sums.
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' BrPoteza counts the remaining entries. At zero the game ends before the sound, AddPotez4
        ' and the reset run, so the final board is left as it is.
        BrPoteza -= 1
        If BrPoteza = 0 Then 'kraj je sada
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez4 receives the form, the clicked cell and the three labels this entry changed.
        AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = "0"
        lBacanje1.Text = "0"
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' The steps below clear the roll counters, the Text, Tag and Image of l1 through l5, and
        ' lBacanje. They set lNajava back to "Nema" and disable both choose buttons, so the next
        ' turn starts from a fresh roll.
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
        ' With two entries left, a True from CheckDirigovana shows pct2 again and hides pct1, so
        ' this side's cells accept clicks once more.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' The error path shows the message and repeats the normal end of turn without scoring; BrPoteza is
' decremented here too, and at zero the game ends instead.
Dir_Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then 'kraj je sada
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje2.Text = "0"
            lBacanje1.Text = "0"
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
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False
                    pct2.Visible = True

                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            ' Written after the turn has been handed over, so later clicks on this cell hit the
            ' filled-cell guard.
            l1GFul.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Unlike l1GFul, this cell waits for no neighbouring cell; it limits instead at which throw of
    ''' the roll it may be filled.
    ''' </summary>
    Private Sub l1RFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RFul.Click
        Dim iret As MsgBoxResult
        On Error GoTo Dir_Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1RFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' While more than one entry remains, only an lBacanje of "1" passes. With BrPoteza at 1 or
        ' below, any throw count gets through this guard.
        If lBacanje.Text <> "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            iret = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If iret = MsgBoxResult.No Then
            Exit Sub
        End If

        l1RFul.Text = ScoreFul(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        ' Example: BrPoteza is 1 and lBacanje is "2". The guard above passed, but the ScoreFul
        ' value is replaced by "0" before coloring and summing.
        If BrPoteza = 1 And lBacanje.Text <> "1" Then 'ne moze da se upise ful a da nije izvrseno bacanje
            l1RFul.Text = "0"
        End If
        SetColor(l1RFul, "Ful")
        ' The result is added to l1Z3R, the same subtotal later passed to AddPotez4.
        l1Z3R.Text = CStr(CInt(l1Z3R.Text) + CInt(l1RFul.Text))

        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then 'kraj je
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = "0"
        lBacanje1.Text = "0"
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
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' This has the same recovery as l1GFul_Click: a failed entry still uses up a move and passes the
' turn, and the cell receives "0" at the very end.
Dir_Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then 'kraj je
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = "0"
        lBacanje1.Text = "0"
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
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        l1RFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes a ScoreKare result into l1DKare, but only after l1DFul has a value.
    ''' </summary>
    Private Sub l1DKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DKare.Click
        Dim iret As MsgBoxResult
        On Error GoTo Dir_Err
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If l1DKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1DFul.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' This handler uses And: the prompt appears only when every Tag is empty, so a partial set
        ' is scored without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            iret = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If iret = MsgBoxResult.No Then
            Exit Sub
        End If

        ' ScoreKare receives the same five Tags that ScoreFul does; its result is added to l1Z3D,
        ' which is also the subtotal handed to AddPotez4.
        l1DKare.Text = ScoreKare(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(l1DKare, "Kare")
        l1Z3D.Text = CStr(CInt(l1Z3D.Text) + CInt(l1DKare.Text))
        l1Zbir3.Text = CStr(CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        BrPoteza -= 1
        If BrPoteza = 0 Then 'kraj je sada
            ' GameOver4 gets lZBIR with lPlayer and l1ZBIR with lPlayer2, both totals converted
            ' with CInt at the call.
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = "0"
        lBacanje1.Text = "0"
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
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' An error here still consumes an entry and passes the turn, and l1DKare ends up holding "0".
Dir_Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then 'kraj je sada
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = "0"
        lBacanje1.Text = "0"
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
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True

                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        l1DKare.Text = "0"
    End Sub

End Class
