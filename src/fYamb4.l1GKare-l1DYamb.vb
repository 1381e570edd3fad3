' Handles clicks on three score cells of the sheet whose total is l1ZBIR (paired with lPlayer2 in
' GameOver4); each click checks the move, scores the selected dice, updates the running totals and
' passes the turn. All three follow one path. A chain of guards exits early with a message. A
' score from ScoreKare or ScoreYamb is written into the clicked label. CInt sums run from the
' column subtotal up to l1ZBIR. BrPoteza is then decremented, and the game either ends through
' GameOver4 or the move is recorded with AddPotez4 and the dice and buttons are reset. Shared form
' state such as Upisano, Najava, Dirigovano and BrPoteza is read here but must be set by other
' code. Any runtime error jumps to a handler that finishes the turn the same way and leaves the
' cell at "0".
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a ScoreKare result into l1Gkare once every guard passes, then adds it into l1Z3G and
    ''' the section and grand totals.
    ''' </summary>
    Private Sub l1GKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1Gkare.Click

        ' Any error from here on, such as CInt on an empty label, jumps to Hendler, which still
        ' ends the turn.
        On Error GoTo Hendler
        ' Keeps its default enum value unless the prompt below runs; that default is not
        ' MsgBoxResult.No, so skipping the prompt lets scoring go ahead.
        Dim MsgOdlFull As MsgBoxResult
        ' Clicks count only while pct2 is shown; pct1 and pct2 are swapped at the end of each
        ' completed turn, and this check reads that swap.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano blocks a second write in the same turn; it is set True after a write and must be
        ' cleared elsewhere before this sheet can write again.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A cell holding any text, including the "0" left by the error handler, counts as already
        ' used.
        If l1Gkare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub

        ' Order rule for this column: l1Gkare can be filled only after l1GYamb has a value.
        If l1GYamb.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If


        'proveravanje da li je bilo koja kocka izabrana.
        'ne znam kako bi provera bila sa 10 izraza u if (And).
        'verovatno ovako nije korektno ali radi =)
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' The prompt appears only when no die is selected, meaning all five Tags are empty;
            ' selecting even one die skips it.
            MsgOdlFull = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If MsgOdlFull = MsgBoxResult.No Then Exit Sub

        ' The Tags of the five dice carry their values into ScoreKare, and the returned score
        ' becomes the cell text.
        l1Gkare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        'u ovu proceduru uvek stavi naziv labele.
        SetColor(l1Gkare, "Kare")

        ' Text-to-number addition: with l1Z3G at "30" and a score of "24", the subtotal becomes 54
        ' and is stored back as text. The section total and grand total are then rebuilt from all
        ' their parts, so every part label must already hold a number or CInt throws into Hendler.
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1Gkare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts remaining writes; when this write uses the last one, the game ends here,
        ' before the sound, AddPotez4 and the board reset.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Records the move only when writes remain, passing the updated subtotal, section total
        ' and grand total labels.
        AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' Throw counters are zeroed and both throw buttons re-enabled for the next turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True


        ' The turn passes to the other side by swapping the indicator pictures that the first
        ' guard checks.
        pct2.Visible = False
        pct1.Visible = True

        ' Dice values live in Tag and faces in Text and Image; all are cleared so the next turn
        ' starts with no selection, and lNajava returns to "Nema".
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' Exception to the hand-over: with exactly two writes left, if CheckDirigovana returns
        ' True the indicators are swapped back so the same side moves again.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub

Hendler:
        ' Shows the error, then repeats the end-of-turn sequence so play continues; the total sums
        ' are not recomputed on this path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True


        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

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

        ' Writing "0" marks the cell as used, so the text check at the top rejects any later click
        ' on it.
        l1Gkare.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1GKare_Click with an extra rule on the throw count; the score goes into l1Z3R.
    ''' </summary>
    Private Sub l1RKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RKare.Click

        On Error GoTo Hendler
        Dim MsgOdlRKare As MsgBoxResult
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If l1RKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub

        ' Except on the first throw, this cell is refused while more than one write remains; with
        ' BrPoteza at 1 or less the write is allowed but scored as zero below.
        If (lBacanje.Text = "1") = False Then
            If BrPoteza > 1 Then
                MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            MsgOdlRKare = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' As in l1GKare_Click, only an explicit No stops the write; a skipped prompt leaves the
        ' default and lets it through.
        If MsgOdlRKare = MsgBoxResult.No Then Exit Sub

        l1RKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        ' Example: BrPoteza 1 and lBacanje "3" pass the earlier check, but the score is
        ' overwritten with "0"; on the first throw the real score stands.
        If BrPoteza = 1 And Not lBacanje.Text = "1" Then l1RKare.Text = "0"

        'u ovu proceduru uvek stavi naziv labele.
        SetColor(l1RKare, "Kare")

        ' This cell adds into l1Z3R rather than l1Z3G; the section and grand totals are rebuilt
        ' the same way.
        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        ' Ending here on the last write skips AddPotez4 and the reset, just as in the other
        ' handlers.
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' The same two-writes-left rule can hand the turn straight back after this cell too.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub

Hendler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' Same recovery as l1GKare_Click: finish the turn, then mark the cell with "0".
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)


        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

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

        l1RKare.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow for l1DYamb, scored by ScoreYamb into l1Z3D, with a stricter dice-selection
    ''' prompt.
    ''' </summary>
    Private Sub l1DYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DYamb.Click

        On Error GoTo Hendler
        Dim MsgOdlDYamb As MsgBoxResult

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If l1DYamb.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub

        ' Order rule: l1DYamb opens only after l1DKare has a value.
        If l1DKare.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Unlike the Kare cells, Or makes the prompt appear when any single die is unselected, not
        ' only when none are; No cancels, Yes scores what is selected.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgOdlDYamb = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If MsgOdlDYamb = MsgBoxResult.No Then Exit Sub

        ' ScoreYamb receives the five Tags, empty ones included when the player chose Yes above.
        l1DYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        'u ovu proceduru uvek stavi naziv labele.
        SetColor(l1DYamb, "Yamb")

        ' Example: l1Z3D at "12" and a score of "50" gives 62; the same cascade then refreshes
        ' l1Zbir3 and l1ZBIR.
        l1Z3D.Text = CInt(l1Z3D.Text) + CInt(l1DYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The subtotal passed here is l1Z3D, matching the label this cell adds into.
        AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True


        pct2.Visible = False
        pct1.Visible = True


        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        ' With two writes left, CheckDirigovana decides whether this side keeps the turn.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub


Hendler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error still uses up one write, so BrPoteza falls and may end the game here.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3D, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True


        pct2.Visible = False
        pct1.Visible = True


        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema" : cIzaberi.Enabled = False : cIzaberi2.Enabled = False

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

        ' Ends the recovery with the cell marked as used.
        l1DYamb.Text = "0"
    End Sub

End Class
