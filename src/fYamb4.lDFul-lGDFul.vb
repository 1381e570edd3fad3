' Handles clicks on three scoring labels in the "Ful" row of fYamb4: lDFul, lSFul and lGDFul. Each
' handler runs the same guards (the player's turn, one write per turn, an empty field, no Najava
' or Dirigovano in force), then writes ScoreFul of the Tag values of l1 to l5. It adds that score
' to its column subtotal, recomputes lZbir3 and lZBIR, counts down BrPoteza and hands the turn to
' the other side. lDFul and lGDFul also require the Kenta field of their column to be filled
' first, while lSFul has no such order rule. On a runtime error each handler still ends the turn
' and writes "0" into the field, so a move is never lost.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "4.Ful"
    ''' <summary>
    ''' Writes the Ful score into column D. Every guard returns before any state changes, so a
    ''' rejected click leaves totals, BrPoteza and the turn untouched.
    ''' </summary>
    Private Sub lDFul_Click(sender As Object, e As EventArgs) Handles lDFul.Click
        Dim p As MsgBoxResult
        ' From here any runtime error, such as CInt failing on a non-numeric label, jumps to Err1,
        ' which finishes the turn instead of leaving it half done.
        On Error GoTo Err1
        ' pct1 being hidden is how this form marks that the other player is on move.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set True at the end of every write, so a second click in the same turn is
        ' refused.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Any non-empty text counts as filled, including the "0" that Err1 writes.
        If lDFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        ' Column D is filled in order, so Ful is only open once lDKenta holds a value.
        If lDKenta.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If
        ' Or evaluates every operand; one empty Tag among l1 to l5 is enough to ask for
        ' confirmation.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            p = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        ' When no prompt was shown, p keeps its default value 0, which is not MsgBoxResult.No, so
        ' the write goes ahead.
        If p = MsgBoxResult.No Then Exit Sub
        lDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lDFul, "Ful")
        ' Text round-trips through CInt. For example, if lZ3D shows 12 and ScoreFul gives 30, lZ3D
        ' becomes "42".
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lDFul.Text)
        ' lZbir3 is always rebuilt from all eight column subtotals rather than incremented, so it
        ' stays consistent whichever column changed.
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the writes left; reaching 0 means this was the last field.
        BrPoteza -= 1
        ' On the final write GameOver4 receives both players' totals and names, and the handler
        ' exits before sounding, recording or resetting anything.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez4 receives the clicked label plus the subtotal and totals it changed.
        AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano and swapping pct1 for pct2 hands the turn over, which makes the first
        ' guard reject further clicks from this side.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""
        ' Clearing each Tag matters because the next write checks the Tags for emptiness.
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
' Err1 repeats the normal turn-ending steps but does not recompute lZ3D, lZbir3 or lZBIR.
Err1:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        ' The last-move check runs here too, so a failing final write still ends the game.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        ' Writing "0" last marks the field as filled, so the emptiness guard blocks any retry.
        lDFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the Ful score into column S. Unlike D and GD it has no Kenta check, so Ful may be
    ''' filled in any order.
    ''' </summary>
    Private Sub lSFul_Click(sender As Object, e As EventArgs) Handles lSFul.Click
        Dim p As MsgBoxResult
        On Error GoTo Err1
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lSFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        ' Same confirmation as the D column; without a prompt p stays 0 and scoring proceeds.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            p = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If p = MsgBoxResult.No Then Exit Sub
        lSFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lSFul, "Ful")
        ' Only lZ3S changes, but lZbir3 and lZBIR are recomputed in full on the next lines.
        lZ3S.Text = CInt(lZ3S.Text) + CInt(lSFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' As in the other handlers, a final write ends the game before AddPotez4 is called.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The second argument passed to AddPotez4 is lZ3S, matching the subtotal that was changed.
        AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
' Same recovery as column D, with lZ3S passed to AddPotez4.
Err1:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3S, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        ' The "0" keeps lSFul from being written again.
        lSFul.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the Ful score into column GD, with the same guards as column D and its own order
    ''' rule.
    ''' </summary>
    Private Sub lGDFul_Click(sender As Object, e As EventArgs) Handles lGDFul.Click
        Dim p As MsgBoxResult
        On Error GoTo Err1
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGDFul.Text <> "" Then
            MsgBox("Polje je popunjeno!", vbInformation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", vbInformation)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", vbInformation)
            Exit Sub
        End If
        ' GD also follows an order, so lGDKenta must hold a value before Ful is accepted.
        If lGDKenta.Text = "" Then
            MsgBox("Polje nije na redu!", vbInformation)
            Exit Sub
        End If

        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            p = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        ' Answering No leaves the turn open, so the player can still write elsewhere.
        If p = MsgBoxResult.No Then Exit Sub
        lGDFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(lGDFul, "Ful")
        ' For example, a subtotal of 0 and a score of 28 leave lZ3GD at "28".
        lZ3GD.Text = CInt(lZ3GD.Text) + CInt(lGDFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' GameOver4 receives this player's lZBIR and the other player's l1ZBIR.
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        Exit Sub
Err1:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' lZ3GD is passed here, so the recorded move refers to the GD subtotal even though it was
        ' not updated.
        AddPotez4(Me, sender, lZ3GD, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing
        ' After an error the field shows "0", so the GD Ful field counts as filled for the rest of
        ' the game.
        lGDFul.Text = "0"
    End Sub
#End Region

End Class
