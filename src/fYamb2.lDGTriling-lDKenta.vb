' Handles clicks on four of the first player's score cells: the Triling cells of the DG, G and R
' columns and the Kenta cell of the D column. Each handler runs the same sequence. First it checks
' the turn, the write state, the cell and the announcement flags, plus one ordering rule for that
' cell. Then it scores the dice held in the Tag of l1 to l5, adds the score to the column
' subtotal, rebuilds lZbir3 and lZBIR, uses up one of BrPoteza, logs the move with AddPotez2 and
' passes the turn by swapping pct1 and pct2. A runtime error is shown but still ends the turn,
' leaving 0 in the clicked cell.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lDGTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGTriling.Click
        ' msg keeps its default value of 0 unless the dice prompt is shown. 0 is not
        ' MsgBoxResult.No, so when no prompt appears the write goes ahead.
        Dim msg As MsgBoxResult
        On Error GoTo ErrHandling
        ' A visible pct1 marks the first player's turn, and pct2 marks the second player's. Each
        ' handler flips the two markers at the end.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano becomes True after any write and blocks every later write from these handlers
        ' while it stays True.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lDGTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' If either announcement flag is set, the click is refused. None of these handlers writes
        ' into an announced cell.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' Ordering rule: the DG Triling cell opens only after lDGKenta holds a value.
        If lDGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' The prompt appears only when all five dice are unselected. Answering Yes scores the
        ' empty selection.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then Exit Sub
        ' ScoreTriling receives the five Tag values as strings. Its result must convert with CInt
        ' below; if it doesn't, the error path takes over.
        lDGTriling.Text = ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(CType(lDGTriling, Label), "Triling")
        ' The score is added to the column subtotal. For example, an lZ3DG of "12" plus a Triling
        ' of "18" gives "30".
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGTriling.Text)
        ' lZbir3 is rebuilt from all eight column subtotals instead of being incremented, so it
        ' stays correct whichever column changed. With subtotals 30 and 25 and the rest at 0, it
        ' shows 55.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' This is the grand total of the three section sums. l1ZBIR, which GameOver2 receives as
        ' the other score, is only read here.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        ' On the last move, GameOver2 receives both totals and both names. The method then returns
        ' before the sound, the logging and the turn hand-off.
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The clicked cell goes in as sender, together with the column subtotal and both sums it
        ' changed.
        AddPotez2(Me, sender, Me.lZ3DG, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Resetting the throw counter and enabling cBacaj readies the throw button for the other
        ' player.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' From here on, any click on a first-player cell fails the first check until pct1 is shown
        ' again.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' Error path: the error text is shown, but the move is still used up and the turn still passes,
' the same as after a successful write.
ErrHandling:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3DG, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' This is set last so the cell counts as filled. The subtotal is left alone, which matches
        ' a score of 0.
        lDGTriling.Text = "0"
    End Sub

    Private Sub lGTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGTriling.Click
        Dim msg As MsgBoxResult
        On Error GoTo ErrHandling
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' The G column applies the same ordering rule as DG: lGKenta must be filled before this
        ' Triling cell opens.
        If lGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then Exit Sub
        ' ScoreTriling is called through mDetermine1 here, with the same five Tag strings.
        lGTriling.Text = mDetermine1.ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(CType(lGTriling, Label), "Triling")
        ' The score is added to lZ3G, one of the eight subtotals summed on the next line.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3G, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
ErrHandling:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3G, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' Reached only if the game did not end during the error path. Any error still turns this
        ' cell into a 0 entry.
        lGTriling.Text = "0"
    End Sub

    Private Sub lRTriling_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lRTriling.Click
        Dim msg As MsgBoxResult
        On Error GoTo ErrHandling
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lRTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' This cell has no neighbour rule. Instead it needs exactly one throw: lBacanje must read
        ' "1", so the cell is closed before the first throw and after the second.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then Exit Sub
        lRTriling.Text = ScoreTriling(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(CType(lRTriling, Label), "Triling")
        ' The score is added to lZ3R. Because lZbir3 is rebuilt next, the order of the two lines
        ' matters: swapping them would leave lZbir3 one write behind.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3R, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
ErrHandling:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3R, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' As in the other handlers, the 0 is written after the hand-off, so the cell is filled for
        ' the rest of the game.
        lRTriling.Text = "0"
    End Sub

    Private Sub lDKenta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDKenta.Click
        Dim msg As MsgBoxResult
        On Error GoTo ErrHandling
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lDKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' For lDKenta the ordering runs the other way from the DG column: lDTriling must already
        ' be filled.
        If lDTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        End If
        ' This prompt is stricter than the Triling ones. It appears when at least one of the five
        ' dice is unselected.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            msg = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If msg = MsgBoxResult.No Then Exit Sub
        ' ScoreKenta also receives lBacanje.Text, so the current throw count is passed to the
        ' scoring along with the five Tag strings.
        lDKenta.Text = ScoreKenta(lBacanje.Text, CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))
        SetColor(CType(lDKenta, Label), "Kenta")
        ' The score is added to lZ3D, the first of the eight subtotals.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3D, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
ErrHandling:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, Me.lZ3D, Me.lZbir3, Me.lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' The cell is filled with 0, so the error both costs the move and closes the D column's
        ' Kenta cell.
        lDKenta.Text = "0"
    End Sub

#Region "Designer"
#End Region
End Class
