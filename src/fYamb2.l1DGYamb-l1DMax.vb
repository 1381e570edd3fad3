' Handles clicks on four scoring labels (l1DGYamb, l1GYamb, l1RYamb, l1DMax), each of which writes
' a score into its own label once per turn. Every handler follows the same chain: guard checks
' that exit with a message, a score computed from the Tag values of l1 through l5, an addition
' into a section label, recomputed section and grand totals, then one move spent from the shared
' BrPoteza counter. While moves remain, the handler plays a sound, records the move through
' AddPotez2, resets lBacanje, sets Upisano and swaps pct2 for pct1, which the first guard of the
' next click relies on. The state shared across the handlers is Upisano, Najava, SlNajava,
' BrPoteza and lBacanje.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1DGYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DGYamb.Click
        ' Any runtime error, such as CInt failing on non-numeric label text, jumps to gr, which
        ' still spends the move and ends the turn.
        On Error GoTo gr
        Dim U As MsgBoxResult

        ' Writing is allowed only while pct2 is visible; every completed entry hides it again.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set after a write, so only one entry is accepted until the flag is cleared
        ' elsewhere.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        ' Any text, including "0", counts as filled; only an empty string lets the write go ahead.
        If l1DGYamb.Text <> "" Then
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
        ' When all five Tags are set, no prompt is shown and U keeps its default of 0, which is
        ' not vbNo (7), so the write goes ahead. Or evaluates all five comparisons.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then U = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If U = vbNo Then Exit Sub
        ' If the user confirmed a partial set, ScoreYamb still receives all five Tags, some of
        ' them empty.
        l1DGYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DGYamb, "Yamb")

        ' The new score must be added to l1Z3DG before l1Zbir3 is rebuilt, or the section sum
        ' would miss it.
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGYamb.Text)

        ' l1Zbir3 is rebuilt from all eight Z3 labels rather than incremented, so each of them
        ' must hold numeric text.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        ' When the last move is spent, GameOver2 receives both totals and both names, and the
        ' handler returns without the sound, AddPotez2 or the turn handoff.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        ' lBacanje goes back to 0, so the next turn starts before any throw.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The error path repeats the normal turn ending and then writes "0" into the field so it counts as
' filled. If this was the last move, it returns before that write.
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1DGYamb.Text = "0"
    End Sub


    ''' <summary>
    ''' Same flow as l1DGYamb_Click, but the score is added into l1Z3G.
    ''' </summary>
    Private Sub l1GYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GYamb.Click
        On Error GoTo gr
        Dim U As MsgBoxResult

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If l1GYamb.Text <> "" Then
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
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then U = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If U = vbNo Then Exit Sub
        l1GYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GYamb, "Yamb")

        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1GYamb.Text)

        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1GYamb.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow, with an extra throw-count check; the score is added into l1Z3R.
    ''' </summary>
    Private Sub l1RYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1RYamb.Click
        On Error GoTo gr
        Dim U As MsgBoxResult

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If l1RYamb.Text <> "" Then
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
        ' lBacanje.Text must be exactly "1"; "0" before any throw and "2" or more after further
        ' throws are both refused.
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then U = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If U = vbNo Then Exit Sub
        l1RYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1RYamb, "Yamb")

        l1Z3R.Text = CInt(l1Z3R.Text) + CInt(l1RYamb.Text)

        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3R, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1RYamb.Text = "0"
    End Sub


    ''' <summary>
    ''' Writes the sum of the five Tag values, then may derive l1Z2D from l1DMax, l1DMin and l1D1.
    ''' </summary>
    Private Sub l1DMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DMax.Click
        On Error GoTo gr

        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If


        If l1DMax.Text <> "" Then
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

        ' l1D6 must already be filled before this field can be written.
        If l1D6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Unlike the Yamb fields, an incomplete set of Tags is refused outright instead of being
        ' offered for confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Example: Tags 6, 6, 5, 6, 5 give 28.
        l1DMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1DMax, "Max")


        ' After the assignment above, l1DMax is never empty here, so this only waits on l1DMin and
        ' l1D1. If either is empty, l1Z2D keeps its current text.
        If l1DMax.Text <> "" And l1DMin.Text <> "" And l1D1.Text <> "" Then
            ' A Min at or above Max yields 0 instead of a zero or negative product.
            If CInt(l1DMin.Text) >= CInt(l1DMax.Text) Then
                l1Z2D.Text = "0"
            Else
                If l1D1.Text = "0" Then
                    l1Z2D.Text = "0"
                Else
                    ' Example: l1DMax 28, l1DMin 8 and l1D1 3 give (28-8)*3 = 60, which reaches
                    ' the threshold and becomes 90. With l1D1 at 2 the result is 40 and gets no
                    ' bonus.
                    l1Z2D.Text = (CInt(l1DMax.Text) - CInt(l1DMin.Text)) * CInt(l1D1.Text)
                    If CInt(l1Z2D.Text) >= 60 Then l1Z2D.Text = CInt(l1Z2D.Text) + 30
                End If
            End If
        End If

        ' Section 2 is rebuilt from its eight Z2 labels, so the new l1Z2D value reaches l1Zbir2
        ' and then l1ZBIR.
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Unlike the Yamb handlers, this call passes True and the current l1Z2D text where those
        ' pass False and "0".
        AddPotez2(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2D, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2D.Text, False)

        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in the other handlers, the error path marks the field with "0" so it cannot be chosen
        ' again.
        l1DMax.Text = "0"
    End Sub

End Class
