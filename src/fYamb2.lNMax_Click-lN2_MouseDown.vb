Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lNMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNMax.Click
        On Error GoTo err_

        ' pct1 being visible means it is the first player's turn; every guard below assumes it.
        If Not (pct1.Visible) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : GoTo exit_ 'ako nije red za prvog igrača
        If UPISANO Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : GoTo exit_ 'ako je vec upisao u ovoj poteci, ne moze vise
        ' A leftover right-button flag only clears itself here, so this click writes nothing.
        If RightButton Then RightButton = False : GoTo exit_ 'ako je pritisnuto desno dugme, samo preskoci ovo 

        ' A column announcement (SlNajava) blocks this cell, which belongs to the
        ' field-announcement column.
        If SlNajava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'da vec nije nastvarljena kolona 
        ' With nothing announced, a value may be written only right after the first roll.
        If Not Najava And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'da li je najavljeno polje
        ' A cell showing "N" is the announced one; while an announcement stands, only that cell
        ' may be written.
        If Najava And Not lNMax.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'ako je odabrano polje vec najavljeno
        ' "N" is a marker, not a score, so an empty cell or one showing "N" both count as free.
        If Not lNMax.Text = "" And Not lNMax.Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : GoTo exit_ 'da li je popunjeno polje
        ' An empty Tag means that die is not chosen, and the sum needs all five.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : GoTo exit_

        'pisanje broja poena ako je polje na koje je kliknuto slobodno
        lNMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        lNMax.ForeColor = lSample.ForeColor
        SetColor(lNMax, "Max")

        ' The bonus is computed only once max, min and lN1 all hold values; until then lZ2N keeps
        ' its old text.
        If Not lNMax.Text = "" And Not lNMin.Text = "" And Not lN1.Text = "" Then
            ' A minimum equal to or above the maximum earns nothing.
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            ElseIf lN1.Text = "0" Then
                lZ2N.Text = "0"
            Else
                ' For example, max 28, min 8 and lN1 3 give (28 - 8) * 3 = 60, which reaches 60
                ' and so becomes 90.
                lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
            End If
        End If

        ' The column total is rebuilt from all eight bonus cells, so each must hold a number or
        ' CInt raises and err_ runs.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' The grand total adds the three column totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) 'IIIZBIR

        ' BrPoteza counts the moves left; at 0 the game ends and the sound, the move record and
        ' the turn handover are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then 'ako je kraj igre
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo exit_
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2N, lZbir2, lZBIR, True, 1, Nothing, Nothing, lZ2N.Text, False)
        ' These reset the turn for the next roll, and UPISANO blocks a second entry until it is
        ' cleared.
        lBacanje.Text = 0 : cBacaj.Enabled = True : Najava = False : UPISANO = True 'dozvole za ponovno bacanje
        OcistiSvaPolja()
        ' The turn passes by swapping the pictures; pct1.Visible is the turn test at the top of
        ' the handler.
        pct1.Visible = False : pct2.Visible = True 'iskljuci the one, ukljuci the other!
exit_:  Exit Sub
' Any runtime error still uses up the move and hands the turn over, just like a normal entry.
err_:   MsgBox(Err().Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then 'ako je kraj igre
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo exit_
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2N, lZbir2, lZBIR, True, 1, Nothing, Nothing, lZ2N.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Najava = False : UPISANO = True 'dozvole za ponovno bacanje
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True 'iskljuci the one, ukljuci the other!
        ' This runs only when the game goes on, so the failed cell shows 0 in black.
        lNMax.Text = "0" : lNMax.ForeColor = lSample.ForeColor 'ocisti ovo ako je doslo do err
    End Sub

    ''' <summary>
    ''' Writes into the column-announcement cell, which is allowed only after the first roll or
    ''' while SlNajava is set.
    ''' </summary>
    Private Sub lSNMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSNMin.Click
        On Error GoTo err_

        If Not (pct1.Visible) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : GoTo exit_ 'ako nije red za prvog igrača
        If UPISANO Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : GoTo exit_ 'ako je vec upisao u ovoj poteci, ne moze vise
        If RightButton Then RightButton = False : GoTo exit_ 'ako je pritisnuto desno dugme, samo preskoci ovo 

        ' A field announcement and a column announcement exclude each other.
        If Najava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'da vec nije nastvarljena kolona
        If Not SlNajava And Not lBacanje.Text = "1" Then MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information) : GoTo exit_ 'da li je najavljeno polje
        ' Announced or not, the cell must still be empty.
        If Not lSNMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : GoTo exit_ 'da li je popunjeno polje
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : GoTo exit_

        'pisanje broja poena ako je polje na koje je kliknuto slobodno
        lSNMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lSNMin, "Min")

        If Not lSNMax.Text = "" And Not lSNMin.Text = "" And Not lSN1.Text = "" Then
            If CInt(lSNMin.Text) >= CInt(lSNMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lSN1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                lZ2SN.Text = (CInt(lSNMax.Text) - CInt(lSNMin.Text)) * CInt(lSN1.Text)
                If CInt(lZ2SN.Text) >= 60 Then lZ2SN.Text = CInt(lZ2SN.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) 'IIIZBIR

        BrPoteza -= 1
        If BrPoteza = 0 Then 'ako je kraj igre
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo exit_
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2SN, lZbir2, lZBIR, True, 1, Nothing, Nothing, lZ2SN.Text, False)
        ' Besides the usual reset, the column announcement is cleared and its SN panel hidden.
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN.Visible = False : SlNajava = False : UPISANO = True 'dozvole za ponovno bacanje
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True 'iskljuci the one, ukljuci the other!
exit_:  Exit Sub
err_:   MsgBox(Err().Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then 'ako je kraj igre
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo exit_
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2SN, lZbir2, lZBIR, True, 1, Nothing, Nothing, lZ2SN.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : SN.Visible = False : SlNajava = False : UPISANO = True 'dozvole za ponovno bacanje
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True 'iskljuci the one, ukljuci the other!
        ' On the error path the cell is set to 0 only when the game goes on.
        lSNMin.Text = "0" : Exit Sub 'ocisti ovo ako je doslo do err
    End Sub

    Private Sub lNMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lNMin.Click
        On Error GoTo err_

        If Not (pct1.Visible) Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : GoTo exit_ 'ako nije red za prvog igrača
        If UPISANO Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : GoTo exit_ 'ako je vec upisao u ovoj poteci, ne moze vise
        If RightButton Then RightButton = False : GoTo exit_ 'ako je pritisnuto desno dugme, samo preskoci ovo 

        If SlNajava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'da vec nije nastvarljena kolona
        If Not Najava And Not lBacanje.Text = "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'da li je najavljeno polje
        If Najava And Not lNMin.Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : GoTo exit_ 'ako je odabrano polje vec najavljeno
        If Not lNMin.Text = "" And Not lNMin.Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : GoTo exit_ 'da li je popunjeno polje
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : GoTo exit_

        'pisanje broja poena ako je polje na koje je kliknuto slobodno
        lNMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        lNMin.ForeColor = lSample.ForeColor
        SetColor(lNMin, "Min")

        If Not lNMax.Text = "" And Not lNMin.Text = "" And Not lN1.Text = "" Then
            If CInt(lNMin.Text) >= CInt(lNMax.Text) Then
                lZ2N.Text = "0"
            ElseIf lN1.Text = "0" Then
                lZ2N.Text = "0"
            Else
                lZ2N.Text = (CInt(lNMax.Text) - CInt(lNMin.Text)) * CInt(lN1.Text)
                If CInt(lZ2N.Text) >= 60 Then lZ2N.Text = CInt(lZ2N.Text) + 30
            End If
        End If

        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) 'IIIZBIR

        BrPoteza -= 1
        If BrPoteza = 0 Then 'ako je kraj igre
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo exit_
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2N, lZbir2, lZBIR, True, 1, Nothing, Nothing, lZ2N.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Najava = False : UPISANO = True 'dozvole za ponovno bacanje
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True 'iskljuci the one, ukljuci the other!
exit_:  Exit Sub
err_:   MsgBox(Err().Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then 'ako je kraj igre
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            GoTo exit_
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ2N, lZbir2, lZBIR, True, 1, Nothing, Nothing, lZ2N.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Najava = False : UPISANO = True 'dozvole za ponovno bacanje
        OcistiSvaPolja()
        pct1.Visible = False : pct2.Visible = True 'iskljuci the one, ukljuci the other!
        lNMin.Text = "0" : lNMin.ForeColor = lSample.ForeColor 'ocisti ovo ako je doslo do err
    End Sub

    ''' <summary>
    ''' A right-click toggles the announcement of this cell; a left button does nothing here.
    ''' </summary>
    Private Sub lN1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN1.MouseDown
        With lN1
            If e.Button = Windows.Forms.MouseButtons.Right Then 'ako je desno dugme
                ' The flag is set before any check, so it stays set even when a message returns
                ' early.
                RightButton = True
                If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub 'ako nije red za prvog igrača
                If UPISANO Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub 'ako je vec upisao u ovoj poteci, ne moze vise
                ' Announcing is allowed only right after the first roll.
                If lBacanje.Text = "1" Then
                    If Not .Text = "" And Not .Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub 'da li je polje vec popunjeno
                    ' A field announcement replaces a column announcement, and this happens before
                    ' the check below.
                    If SlNajava Then SlNajava = False : SN.Visible = False
                    If Najava And Not .Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                    ' A second right-click on the announced cell withdraws it and paints it yellow
                    ' again.
                    If .Text = "N" Then .Text = "" : Najava = False : RightButton = True : .ForeColor = Color.Yellow : Exit Sub
                    ' The "N" text in red marks the announced cell that the click handlers look
                    ' for.
                    .Text = "N" : Najava = True : .ForeColor = Color.Red
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same toggle as lN1_MouseDown, applied to lN2.
    ''' </summary>
    Private Sub lN2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN2.MouseDown
        With lN2
            If e.Button = Windows.Forms.MouseButtons.Right Then 'ako je desno dugme
                RightButton = True
                If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub 'ako nije red za prvog igrača
                If UPISANO Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub 'ako je vec upisao u ovoj poteci, ne moze vise
                If lBacanje.Text = "1" Then
                    If Not .Text = "" And Not .Text = "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub 'da li je polje vec popunjeno
                    If SlNajava Then SlNajava = False : SN.Visible = False
                    If Najava And Not .Text = "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                    If .Text = "N" Then .Text = "" : Najava = False : RightButton = True : .ForeColor = Color.Yellow : Exit Sub
                    .Text = "N" : Najava = True : .ForeColor = Color.Red
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
                End If
            End If
        End With
    End Sub

End Class
