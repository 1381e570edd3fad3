' Handles clicks on the Triling cells of three score columns for the player whose marker pct1 is
' showing. Each handler runs the same gate of checks, scores the kept dice through ScoreTriling,
' and adds the result to its column's third-section sum, the third-section total and the grand
' total. It then counts down BrPoteza. When moves remain, AddPotez4 is called and all turn state
' is cleared before pct2 is shown, passing the turn; at zero GameOver4 is called instead. A
' runtime error still spends the move and writes "0" into the clicked cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lDGTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGTriling.Click

        ' Any runtime error after this point jumps to error_, for example CInt on a label that
        ' does not hold a number. That path still uses up the move and passes the turn.
        On Error GoTo error_

        ' pct1 being visible marks that this form's player is on turn; each handler hides it and
        ' shows pct2 after a write.
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Upisano is set True after a write in these handlers, so a second cell cannot be filled
        ' in the same turn.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If

        ' Any non-empty cell counts as already used, including one holding "0" from the error
        ' path.
        If lDGTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Return
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Return
        End If

        ' Column order: Triling here can be written only after the Kenta cell of the same column
        ' holds a value.
        If lDGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Return
        End If

        Dim res As MsgBoxResult

        ' The dice labels carry the chosen values in Tag. When all five are empty, the player must
        ' confirm before a zero-dice score is written.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' res keeps its default value when dice were chosen, so only an explicit No answer stops
        ' the write.
        If res = MsgBoxResult.No Then Return

        lDGTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lDGTriling, "Triling")

        ' The column's sum is updated first because the next line rebuilds the section total from
        ' all eight column sums. For example, sums 10, 0, 0, 25, 0, 0, 0, 0 give 35.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the remaining writes. Reaching 0 calls GameOver4 and returns before the
        ' sound, the AddPotez4 call and the turn reset.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Return
        End If

        sndPlay("upis.wav")

        ' Passes the form, the clicked cell and the three sum labels just changed to AddPotez4.
        AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        ' From here the per-turn state is cleared: throw counters go to zero, throw buttons are
        ' re-enabled, dice texts, tags and images are emptied, and the announcement label returns
        ' to "Nema".
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Swapping the markers hands the turn over; further clicks here fail the pct1 check until
        ' pct1 is shown again.
        pct1.Visible = False
        pct2.Visible = True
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
        Return

' This path repeats the countdown and turn reset without recomputing any sums, so the sum labels
' keep the values they had when the error occurred.
error_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Return
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        ' Set last so the cell is non-empty and cannot be chosen again, even when the error struck
        ' before a score was written.
        lDGTriling.Text = "0"
    End Sub

    Private Sub lGTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGTriling.Click

        On Error GoTo error_

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If

        If lGTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Return
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Return
        End If

        ' Same ordering rule as the first column: this column's Kenta cell must be filled first.
        If lGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Return
        End If

        Dim res As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If res = MsgBoxResult.No Then Return

        lGTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        SetColor(lGTriling, "Triling")

        ' Adds this column's score to its own third-section sum before the section and grand
        ' totals are rebuilt.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Return
        End If

        sndPlay("upis.wav")

        ' Same call as in the first handler, but with this column's sum label.
        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        Return

' Same fallback as the first handler: the move is spent and the cell is closed with "0".
error_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Return
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        ' Closes this cell after the reset so the "Polje je popunjeno" check blocks it from then
        ' on.
        lGTriling.Text = "0"
    End Sub

    Private Sub lRTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRTriling.Click

        On Error GoTo error_

        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Return
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Return
        End If

        If lRTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Return
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Return
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Return
        End If

        ' While more than two moves remain, this column accepts Triling only right after the first
        ' throw. For example, with BrPoteza 5 and lBacanje "2" the click is refused.
        If lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Return
        End If

        Dim res As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            res = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If res = MsgBoxResult.No Then Return

        lRTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)

        ' With exactly two moves left, any throw is allowed but the cell scores 0 unless it is the
        ' first throw. With one move left neither check applies, so the dice are scored normally.
        If BrPoteza = 2 And Not lBacanje.Text = "1" Then
            lRTriling.Text = "0"
        End If

        SetColor(lRTriling, "Triling")

        ' Whatever the rule above left in the cell, including a forced 0, is what gets added to
        ' the column sum.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        ' The countdown comes after the forced-zero rule, which must see BrPoteza before it drops.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Return
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        Return

error_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Return
        End If

        sndPlay("upis.wav")

        ' Same call as on the success path, with this column's sum label.
        AddPotez4(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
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
        ' Written last so the cell counts as filled even if the error came before the score was
        ' set.
        lRTriling.Text = "0"
    End Sub

End Class
