' Click handlers for three trilling cells in different columns and one kenta cell all follow the
' same path. Guard checks may reject the click; otherwise the dice tags l1 to l5 are scored by
' ScoreTriling or ScoreKenta, the result is added to its column subtotal, and the section and
' grand totals are rebuilt. Each accepted entry spends one BrPoteza move: the last one calls
' GameOver, and any other logs the move with AddPotez1 and resets the form for a new throw. The
' shared flags Upisano, Najava and SlNajava gate every entry, and Upisano is set here so a second
' click in the same turn hits the first guard.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lDGTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGTriling.Click
        ' Any runtime error from here on, such as CInt on a label whose text is not a number,
        ' jumps to err, which still spends the move.
        On Error GoTo err
        ' Keeps its default value, which is not MsgBoxResult.No, when no prompt is shown, so the
        ' check after the prompt lets the entry through.
        Dim rez As MsgBoxResult
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Non-empty Text marks a filled cell; only an empty cell can be written.
        If lDGTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Either announcement flag blocks this cell; these handlers never write while Najava or
        ' SlNajava is set.
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Ordering rule for this column: the trilling cell opens only after lDGKenta holds a
        ' value.
        If lDGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' All five Tags empty means no die is selected; after confirming, ScoreTriling receives
        ' five empty tags.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub
        lDGTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDGTriling, "Triling")
        ' Example: lZ3DG at 12 plus a trilling of 15 gives 27, then lZbir3 re-sums all eight
        ' column subtotals and lZBIR adds the three section sums.
        lZ3DG.Text = CInt(lZ3DG.Text) + CInt(lDGTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Each accepted entry spends one move; reaching zero ends the game instead of preparing
        ' another throw.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            ' Logs the move against this column's subtotal lZ3DG together with the section and
            ' grand total labels; the remaining arguments are constants in every handler here.
            AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            ' Resetting the throw counter to 0 and enabling cBacaj starts the next turn;
            ' OcistiSvaPolja runs only after the dice tags were already scored.
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' Failure path consumes the move just as success does and, unless the game ended, writes "0" so
' the cell counts as filled; any subtotal addition that ran before the error is kept.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ3DG, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            lDGTriling.Text = "0"
        End If
    End Sub

    Private Sub lGTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGTriling.Click
        On Error GoTo err
        Dim rez As MsgBoxResult
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' For this column the trilling cell waits until lGKenta is filled.
        If lGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub
        lGTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGTriling, "Triling")
        ' Only lZ3G changes here; the section and grand totals are recomputed from every subtotal
        ' rather than incremented, so they match the labels at this moment.
        lZ3G.Text = CInt(lZ3G.Text) + CInt(lGTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' Same recovery as the lDGTriling handler, crediting lZ3G and zeroing lGTriling.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ3G, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            lGTriling.Text = "0"
        End If
    End Sub

    Private Sub lRTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRTriling.Click
        On Error GoTo err
        Dim rez As MsgBoxResult
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lRTriling.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' No neighbouring cell is required here; instead lBacanje must read exactly "1", so the
        ' cell can only be written right after the first throw of a turn.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then rez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub
        lRTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lRTriling, "Triling")
        ' The entry is credited to the lZ3R subtotal, which is one of the eight terms summed into
        ' lZbir3 below.
        lZ3R.Text = CInt(lZ3R.Text) + CInt(lRTriling.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' Same recovery, crediting lZ3R and zeroing lRTriling.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ3R, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            lRTriling.Text = "0"
        End If
    End Sub

    Private Sub lDKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDKenta.Click
        On Error GoTo err
        Dim rez As MsgBoxResult
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lDKenta.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Here the order runs the other way: the kenta cell waits for lDTriling to be filled.
        If lDTriling.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Unlike the trilling handlers, the prompt appears when any single die is unselected, not
        ' only when all five are.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then rez = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If rez = MsgBoxResult.No Then Exit Sub
        ' ScoreKenta also receives the current throw count from lBacanje besides the five dice
        ' tags.
        lDKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDKenta, "Kenta")
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDKenta.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            ' The move is logged against lZ3D, the column subtotal that the kenta score was just
            ' added to.
            AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' Same recovery, crediting lZ3D and zeroing lDKenta.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(lZBIR.Text, lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            lDKenta.Text = "0"
        End If
    End Sub

End Class
