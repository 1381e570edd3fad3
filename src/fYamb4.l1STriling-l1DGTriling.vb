' Handles clicks on three Triling score labels (l1STriling, l1GDTriling, l1DGTriling). Each click
' scores the Tag values of l1–l5 through ScoreTriling, writes the result into the clicked label,
' and rolls it up through that label's subtotal, l1Zbir3 and l1ZBIR. Every handler first runs the
' same gate: pct2 must be visible, Upisano, Najava and Dirigovano must be False, and the field
' must be empty. The GD and DG fields also require an earlier field to be filled. After scoring,
' BrPoteza is decremented: at zero GameOver4 is called, otherwise shared form state is reset and
' pct1/pct2 visibility swaps. The On Error handlers repeat that same end-of-turn sequence.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Triling"
    ''' <summary>
    ''' Each guard exits before any state is touched, so a refused click leaves BrPoteza, the totals
    ''' and the turn state unchanged. The order of the checks decides which single message is shown
    ''' when several conditions hold at once.
    ''' </summary>
    Private Sub l1STriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1STriling.Click
        On Error GoTo errHandler
        ' Visibility of pct2 is the gate for these handlers, and the end-of-turn code hides it and
        ' shows pct1. Further clicks here are therefore refused while pct2 stays hidden.
        If Not Me.pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A non-empty Text marks the field as used. The error path writes "0" into it for the same
        ' reason, so a field that failed cannot be entered again.
        If Me.l1STriling.Text <> "" Then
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
        Dim ask As MsgBoxResult
        ' ask starts at its default value 0, which is not MsgBoxResult.No. When any Tag is set,
        ' the prompt is skipped and scoring continues. A Tag that is Nothing compares equal to ""
        ' under VB comparison, so untouched l1–l5 count as not chosen. And evaluates all five
        ' comparisons rather than short-circuiting.
        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then ask = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ask = MsgBoxResult.No Then Exit Sub


        ' ScoreTriling receives the five Tag values in l1–l5 order, and its result becomes the
        ' field's Text. SetColor is then called with the label and the "Triling" key.
        Me.l1STriling.Text = ScoreTriling(Me.l1.Tag, Me.l2.Tag, Me.l3.Tag, Me.l4.Tag, Me.l5.Tag)
        SetColor(l1STriling, "Triling")

        ' CInt on both operands makes this numeric addition: a subtotal of "12" plus a score of
        ' "15" yields 27, written back as "27", not "1215". A non-numeric Text raises an error and
        ' jumps to errHandler.
        Me.l1Z3S.Text = CInt(Me.l1Z3S.Text) + CInt(Me.l1STriling.Text)
        ' l1Zbir3 is rebuilt from all eight subtotals rather than incremented, so it always
        ' matches them. l1ZBIR is then recomputed from l1Zbir1, l1Zbir2 and the fresh l1Zbir3, so
        ' these two lines must stay in this order.
        Me.l1Zbir3.Text = CInt(Me.l1Z3D.Text) + CInt(Me.l1Z3S.Text) + CInt(Me.l1Z3GD.Text) + CInt(Me.l1Z3DG.Text) + CInt(Me.l1Z3G.Text) + CInt(Me.l1Z3R.Text) + CInt(Me.l1Z3SN.Text) + CInt(Me.l1Z3N.Text)
        Me.l1ZBIR.Text = CInt(Me.l1Zbir1.Text) + CInt(Me.l1Zbir2.Text) + CInt(Me.l1Zbir3.Text)

        ' When this decrement reaches 0, GameOver4 receives both totals and both player names, and
        ' none of the reset in the Else branch runs.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' AddPotez4 receives the form, the clicked label and the three labels just updated. It
            ' is called before Upisano is set and before l1–l5 are cleared.
            Call AddPotez4(Me, sender, Me.l1Z3S, Me.l1Zbir3, Me.l1ZBIR, False, True, Nothing, Nothing, "0", False)
            Me.lBacanje2.Text = 0 : Me.lBacanje1.Text = 0
            Me.cBacaj.Enabled = True : Me.cBacaj1.Enabled = True
            ' Upisano is checked at the top of every handler, so setting it True refuses a second
            ' entry on this side.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            Me.pct2.Visible = False : Me.pct1.Visible = True
            ' Clears Text and Tag of l1–l5 and lBacanje's Tag, and resets lBacanje to "0" and
            ' lNajava to "Nema". Together with the next two lines, it disables both cIzaberi
            ' buttons and drops the l1–l5 images.
            Me.lBacanje.Tag = "" : Me.l1.Text = "" : Me.l1.Tag = "" : Me.l2.Text = "" : Me.l2.Tag = "" : Me.l3.Text = "" : Me.l3.Tag = "" : Me.l4.Text = "" : Me.l4.Tag = "" : Me.l5.Text = "" : Me.l5.Tag = "" : Me.lBacanje.Text = "0" : Me.lNajava.Text = "Nema"
            Me.cIzaberi.Enabled = False : Me.cIzaberi2.Enabled = False
            Me.l1.Image = Nothing : Me.l2.Image = Nothing : Me.l3.Image = Nothing : Me.l4.Image = Nothing : Me.l5.Image = Nothing
            ' With exactly two entries left and CheckDirigovana returning True, pct2 is made
            ' visible again, so the visibility gate passes once more for this side and a message
            ' says so.
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    Me.pct1.Visible = False
                    Me.pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        Exit Sub
' Any runtime error after On Error lands here. The message is shown and the normal end-of-turn
' sequence is repeated, so BrPoteza is still decremented and the turn still passes whether or not
' the totals above were updated.
errHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, Me.l1Z3S, Me.l1Zbir3, Me.l1ZBIR, False, True, Nothing, Nothing, "0", False)
            Me.lBacanje2.Text = 0 : Me.lBacanje1.Text = 0
            Me.cBacaj.Enabled = True : Me.cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            Me.pct2.Visible = False : Me.pct1.Visible = True
            Me.lBacanje.Tag = "" : Me.l1.Text = "" : Me.l1.Tag = "" : Me.l2.Text = "" : Me.l2.Tag = "" : Me.l3.Text = "" : Me.l3.Tag = "" : Me.l4.Text = "" : Me.l4.Tag = "" : Me.l5.Text = "" : Me.l5.Tag = "" : Me.lBacanje.Text = "0" : Me.lNajava.Text = "Nema"
            Me.cIzaberi.Enabled = False : Me.cIzaberi2.Enabled = False
            Me.l1.Image = Nothing : Me.l2.Image = Nothing : Me.l3.Image = Nothing : Me.l4.Image = Nothing : Me.l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    Me.pct1.Visible = False
                    Me.pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        ' Writing "0" makes the field non-empty, so the fill check refuses later clicks on it.
        ' This runs after the hand-off, and also after GameOver4 when BrPoteza reached 0.
        Me.l1STriling.Text = "0"
    End Sub
    ''' <summary>
    ''' Follows the same flow as l1STriling_Click, but the entry goes to l1GDTriling and its
    ''' subtotal l1Z3GD, with one extra ordering rule before scoring.
    ''' </summary>
    Private Sub l1GDTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GDTriling.Click
        On Error GoTo errHandler
        If Not Me.pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Me.l1GDTriling.Text <> "" Then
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

        ' This field accepts an entry only once l1GD2para has text. The check sits after the
        ' shared guards, so their messages take priority over this one.
        If Me.l1GD2para.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ask As MsgBoxResult
        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then ask = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ask = MsgBoxResult.No Then Exit Sub

        ' Scoring happens only after every guard and the optional prompt have passed, so a refused
        ' click never reaches ScoreTriling.
        Me.l1GDTriling.Text = ScoreTriling(Me.l1.Tag, Me.l2.Tag, Me.l3.Tag, Me.l4.Tag, Me.l5.Tag)
        SetColor(l1GDTriling, "Triling")

        ' Only l1Z3GD changes here, while the other seven subtotals feed l1Zbir3 as they are. For
        ' example, l1Z3GD "20" plus a score of "9" becomes "29", and l1Zbir3 rises by 9.
        Me.l1Z3GD.Text = CInt(Me.l1Z3GD.Text) + CInt(Me.l1GDTriling.Text)
        Me.l1Zbir3.Text = CInt(Me.l1Z3D.Text) + CInt(Me.l1Z3S.Text) + CInt(Me.l1Z3GD.Text) + CInt(Me.l1Z3DG.Text) + CInt(Me.l1Z3G.Text) + CInt(Me.l1Z3R.Text) + CInt(Me.l1Z3SN.Text) + CInt(Me.l1Z3N.Text)
        Me.l1ZBIR.Text = CInt(Me.l1Zbir1.Text) + CInt(Me.l1Zbir2.Text) + CInt(Me.l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' l1Z3GD is passed as the subtotal argument, matching the label changed above.
            Call AddPotez4(Me, sender, Me.l1Z3GD, Me.l1Zbir3, Me.l1ZBIR, False, True, Nothing, Nothing, "0", False)
            Me.lBacanje2.Text = 0 : Me.lBacanje1.Text = 0
            Me.cBacaj.Enabled = True : Me.cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            Me.pct2.Visible = False : Me.pct1.Visible = True
            Me.lBacanje.Tag = "" : Me.l1.Text = "" : Me.l1.Tag = "" : Me.l2.Text = "" : Me.l2.Tag = "" : Me.l3.Text = "" : Me.l3.Tag = "" : Me.l4.Text = "" : Me.l4.Tag = "" : Me.l5.Text = "" : Me.l5.Tag = "" : Me.lBacanje.Text = "0" : Me.lNajava.Text = "Nema"
            Me.cIzaberi.Enabled = False : Me.cIzaberi2.Enabled = False
            Me.l1.Image = Nothing : Me.l2.Image = Nothing : Me.l3.Image = Nothing : Me.l4.Image = Nothing : Me.l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    Me.pct1.Visible = False
                    Me.pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        Exit Sub
' As in l1STriling_Click, an error still consumes the move and hands off the turn before the field
' is stamped "0".
errHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, Me.l1Z3GD, Me.l1Zbir3, Me.l1ZBIR, False, True, Nothing, Nothing, "0", False)
            Me.lBacanje2.Text = 0 : Me.lBacanje1.Text = 0
            Me.cBacaj.Enabled = True : Me.cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            Me.pct2.Visible = False : Me.pct1.Visible = True
            Me.lBacanje.Tag = "" : Me.l1.Text = "" : Me.l1.Tag = "" : Me.l2.Text = "" : Me.l2.Tag = "" : Me.l3.Text = "" : Me.l3.Tag = "" : Me.l4.Text = "" : Me.l4.Tag = "" : Me.l5.Text = "" : Me.l5.Tag = "" : Me.lBacanje.Text = "0" : Me.lNajava.Text = "Nema"
            Me.cIzaberi.Enabled = False : Me.cIzaberi2.Enabled = False
            Me.l1.Image = Nothing : Me.l2.Image = Nothing : Me.l3.Image = Nothing : Me.l4.Image = Nothing : Me.l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    Me.pct1.Visible = False
                    Me.pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        ' The stamp keeps l1GDTriling non-empty, so the fill check at the top refuses any later
        ' click on it.
        Me.l1GDTriling.Text = "0"
    End Sub
    ''' <summary>
    ''' Follows the same flow again for l1DGTriling, feeding its score into l1Z3DG and then l1Zbir3
    ''' and l1ZBIR.
    ''' </summary>
    Private Sub l1DGTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DGTriling.Click
        On Error GoTo errHandler
        If Not Me.pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Me.l1DGTriling.Text <> "" Then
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

        ' This field accepts an entry only once l1DGKenta has text. The check comes after the
        ' shared guards, as in the GD handler.
        If Me.l1DGKenta.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ask As MsgBoxResult
        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then ask = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ask = MsgBoxResult.No Then Exit Sub


        Me.l1DGTriling.Text = ScoreTriling(Me.l1.Tag, Me.l2.Tag, Me.l3.Tag, Me.l4.Tag, Me.l5.Tag)
        SetColor(l1DGTriling, "Triling")

        ' Only l1Z3DG is incremented. For example, "30" plus a score of "12" becomes "42", and
        ' l1Zbir3 and l1ZBIR then each rise by 12.
        Me.l1Z3DG.Text = CInt(Me.l1Z3DG.Text) + CInt(Me.l1DGTriling.Text)
        Me.l1Zbir3.Text = CInt(Me.l1Z3D.Text) + CInt(Me.l1Z3S.Text) + CInt(Me.l1Z3GD.Text) + CInt(Me.l1Z3DG.Text) + CInt(Me.l1Z3G.Text) + CInt(Me.l1Z3R.Text) + CInt(Me.l1Z3SN.Text) + CInt(Me.l1Z3N.Text)
        Me.l1ZBIR.Text = CInt(Me.l1Zbir1.Text) + CInt(Me.l1Zbir2.Text) + CInt(Me.l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' l1Z3DG is passed as the subtotal argument, matching the label updated above.
            Call AddPotez4(Me, sender, Me.l1Z3DG, Me.l1Zbir3, Me.l1ZBIR, False, True, Nothing, Nothing, "0", False)
            Me.lBacanje2.Text = 0 : Me.lBacanje1.Text = 0
            Me.cBacaj.Enabled = True : Me.cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            Me.pct2.Visible = False : Me.pct1.Visible = True
            Me.lBacanje.Tag = "" : Me.l1.Text = "" : Me.l1.Tag = "" : Me.l2.Text = "" : Me.l2.Tag = "" : Me.l3.Text = "" : Me.l3.Tag = "" : Me.l4.Text = "" : Me.l4.Tag = "" : Me.l5.Text = "" : Me.l5.Tag = "" : Me.lBacanje.Text = "0" : Me.lNajava.Text = "Nema"
            Me.cIzaberi.Enabled = False : Me.cIzaberi2.Enabled = False
            Me.l1.Image = Nothing : Me.l2.Image = Nothing : Me.l3.Image = Nothing : Me.l4.Image = Nothing : Me.l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    Me.pct1.Visible = False
                    Me.pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        Exit Sub
' An error here also decrements BrPoteza and runs the hand-off, so the move counts even if scoring
' failed.
errHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(Me.lZBIR.Text), Me.lPlayer.Text, CInt(Me.l1ZBIR.Text), Me.lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            Call AddPotez4(Me, sender, Me.l1Z3DG, Me.l1Zbir3, Me.l1ZBIR, False, True, Nothing, Nothing, "0", False)
            Me.lBacanje2.Text = 0 : Me.lBacanje1.Text = 0
            Me.cBacaj.Enabled = True : Me.cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            Me.pct2.Visible = False : Me.pct1.Visible = True
            Me.lBacanje.Tag = "" : Me.l1.Text = "" : Me.l1.Tag = "" : Me.l2.Text = "" : Me.l2.Tag = "" : Me.l3.Text = "" : Me.l3.Tag = "" : Me.l4.Text = "" : Me.l4.Tag = "" : Me.l5.Text = "" : Me.l5.Tag = "" : Me.lBacanje.Text = "0" : Me.lNajava.Text = "Nema"
            Me.cIzaberi.Enabled = False : Me.cIzaberi2.Enabled = False
            Me.l1.Image = Nothing : Me.l2.Image = Nothing : Me.l3.Image = Nothing : Me.l4.Image = Nothing : Me.l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    Me.pct1.Visible = False
                    Me.pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        ' The stamp keeps l1DGTriling non-empty, so the fill check refuses any later click on it.
        Me.l1DGTriling.Text = "0"
    End Sub
#End Region
End Class
