' Four click handlers write a four-of-a-kind score into the l1 column cells S, GD, DG and G, and
' then hand the turn to the other side. Each handler runs the same steps. It checks the turn and
' the state flags. It scores the dice tags with ScoreKare. It adds that score to the column's
' running total and rebuilds the section and grand sums. It then counts down BrPoteza, which may
' end the game. Otherwise it records the move with AddPotez2, resets the throw state and swaps the
' pct1/pct2 turn markers. The shared form state is Upisano, BrPoteza, the l1–l5 dice tags and the
' Najava/SlNajava flags.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles the S-column cell, which has no ordering rule, unlike the other three cells in this
    ''' file.
    ''' </summary>
    Private Sub l1SKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SKare.Click
        Dim Result As MsgBoxResult
        ' From here on, any runtime error jumps to gr. One example is CInt failing on a label
        ' whose text is not numeric. The turn is still finished there.
        On Error GoTo gr
        ' The turn belongs to this column only while pct2 is shown. The end of every entry hides
        ' pct2 and shows pct1.
        If Me.pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Upisano becomes True once an entry is made. A second click in the same turn is refused.
        If mMain.Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        ' Only empty text counts as free. Any value, including the "0" written by the error path,
        ' blocks a rewrite.
        If l1SKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' While either announcement flag is set, no cell handled here can be written.
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The prompt appears only when all five dice tags are empty. Otherwise Result keeps its
        ' default zero value, so the next check aborts only on an explicit No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Result = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Result = MsgBoxResult.No Then Exit Sub

        ' ScoreKare's return value becomes the cell text. It is then read back with CInt as a
        ' number.
        l1SKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1SKare, "Kare")

        ' The column total grows by the new score. For example, "40" plus a Kare score of "32"
        ' gives "72".
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1SKare.Text)
        ' The section sum is recomputed from all eight column totals rather than incremented. It
        ' therefore stays correct whichever column changed.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        ' The grand total depends on Zbir3 being updated first.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the entries still left. When it reaches zero, GameOver2 gets the two
        ' totals and the two player labels. The handler then exits before the turn hand-over.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez2 receives the form, the clicked cell, and the column total and sums that this
        ' entry changed.
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        ' The throw counter is reset, rolling is re-enabled and the dice are cleared. Then the
        ' turn markers flip so the other side plays next.
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The error path repeats the turn-ending steps without touching any totals. At the end it writes
' "0" into the cell so the cell reads as filled.
gr:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1SKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Handles the GD-column cell, with the same steps as the S cell plus an ordering check.
    ''' </summary>
    Private Sub l1GDKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GDKare.Click
        Dim Result As MsgBoxResult
        On Error GoTo gr
        If Me.pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If l1GDKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The GD cell is only allowed after l1GDFul has been filled. This enforces the fill order
        ' of that column.
        If l1GDFul.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Result = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Result = MsgBoxResult.No Then Exit Sub

        l1GDKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1GDKare, "Kare")

        ' Only the GD column total changes here. Zbir3 and ZBIR are then rebuilt the same way as
        ' for the S cell.
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GDKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' If an error occurs, the turn is consumed and the cell is marked "0" instead of receiving a
' score.
gr:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1GDKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Handles the DG-column cell, which may be written only after l1DGYamb holds a value.
    ''' </summary>
    Private Sub l1DGKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DGKare.Click
        Dim Result As MsgBoxResult
        On Error GoTo gr
        If Me.pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If l1DGKare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' In this column the Kare cell waits on the Yamb cell, so the fill order runs toward Kare.
        If l1DGYamb.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Result = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Result = MsgBoxResult.No Then Exit Sub

        l1DGKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1DGKare, "Kare")

        ' The DG score goes into l1Z3DG, one of the eight totals summed in the next line.
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Same error recovery as the other cells: the move counter, turn hand-over and a "0" placeholder,
' with the totals left unchanged.
gr:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1DGKare.Text = "0"
    End Sub
    ''' <summary>
    ''' Handles the G-column cell, which may be written only after l1GYamb holds a value.
    ''' </summary>
    Private Sub l1GKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1Gkare.Click
        Dim Result As MsgBoxResult
        On Error GoTo gr
        If Me.pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If l1Gkare.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Clicking the cell before l1GYamb is filled only shows a message and changes no state.
        If l1GYamb.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Result = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Result = MsgBoxResult.No Then Exit Sub

        l1Gkare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1Gkare, "Kare")

        ' The G score adds into l1Z3G before the section and grand sums are recomputed.
        l1Z3G.Text = CInt(l1Z3G.Text) + CInt(l1Gkare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Errors here finish the turn the same way as in the other three handlers.
gr:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3G, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = "0"
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1Gkare.Text = "0"
    End Sub
End Class
