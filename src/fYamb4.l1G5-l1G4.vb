' Two click handlers write a dice score into the fives and fours boxes of the first column on the
' Yamb board, counting only the selected dice that show that box's number. Each handler runs a set
' of guard checks, fills its box, rebuilds the column's upper sum l1ZG and the chained totals
' l1Zbir1 and l1ZBIR, then lowers BrPoteza, the count of writes left. At zero the game ends
' through GameOver4. Otherwise the move is recorded with mPonistiUpis.AddPotez4, the dice and
' throw counters are cleared, and the turn passes from pct2 to pct1. Any runtime error jumps to
' greska, which shows the message and still completes the turn.
Option Explicit On

Partial Public Class fYamb4
	Inherits System.Windows.Forms.Form

#Region "****LABEL 1 GLAVNI CLICK EVENT****"

    ''' <summary>
    ''' Handles a click on the fives box. The guards run in order, and any one that fails shows its
    ''' message and exits before any label changes.
    ''' </summary>
    Private Sub l1G5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G5.Click
        On Error GoTo greska
        ' A visible pct2 marks this player's turn, and Upisano refuses a second write in the same
        ' turn.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' The column fills in a fixed order: the fives box takes a score only once the sixes box
        ' l1G6 holds text.
        If l1G6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' A die whose Tag is "" counts as not selected; if the player confirms with nothing
        ' selected, the box gets 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim odg As MsgBoxResult = Nothing
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If odg = MsgBoxResult.No Then Exit Sub
        End If
        '*************************************
        Dim kb As String = "5"
        With l1G5
            ' This check comes after the confirmation prompt, so a full box can still raise that
            ' question first.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starting from "0" gives the CInt additions a number to build on. Each die whose Tag
            ' equals kb adds 5, so selected tags 5, 5, 2, 5, 6 give 15.
            .Text = "0"
            'kockice
            If l1.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l2.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l3.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l4.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l5.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            SetColor(l1G5, "5")
        End With
        '*************************************
        l1ZG.Text = "0"
        'gornji deo
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        ' l1ZG is rebuilt from "0" by adding only the non-empty boxes G1 to G6, so unfilled boxes
        ' add nothing; with only G6 = 18 and G5 = 15 filled, the sum is 33.
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        ' The totals after this block need all eight column totals and the three Zbir labels to
        ' hold integer text, or CInt throws and control jumps to greska.
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        '*************************************
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + _
        CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
        CInt(l1ZG.Text) + CInt(l1ZR.Text) + _
        CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        '*************************************
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        '*************************************
        BrPoteza -= 1
        ' At zero, the final scores and both player names go to GameOver4, and the handler leaves
        ' before the sound, the undo record and the turn hand-over.
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        '*************************************
        sndPlay("upis.wav")

        ' Records the move for undo, passing the form, the clicked box and the three total labels
        ' this write changed.
        mPonistiUpis.AddPotez4(Me, sender, l1ZG, _
                           l1Zbir1, l1ZBIR, False, True, Nothing, _
                           Nothing, "0", True)
        '*************************************
        lBacanje2.Text = 0
        ' Resets both throw counters and re-enables both throw buttons for the next player.
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Upisano is set before the turn passes, so the check at the top refuses any further write
        ' click.
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        ' Hands the turn over by hiding this player's marker pct2 and showing pct1, which the
        ' first guard tests.
        pct2.Visible = False
        pct1.Visible = True
        'stara najava
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        ' Clears the dice values, selection tags and images and sets the announcement to "Nema",
        ' so the next player starts with no selected dice.
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing

        ' With two writes left, a True from CheckDirigovana gives the turn straight back by
        ' swapping the markers again.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' Reached from any runtime error after On Error GoTo, such as CInt on an empty total label. It
' reports the error and then repeats the whole end-of-turn sequence, so the turn still passes.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' BrPoteza is lowered on this path as well, whatever step the error came from.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        '*************************************
        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZG, _
                           l1Zbir1, l1ZBIR, False, True, Nothing, _
                           Nothing, "0", True)
        '*************************************
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        'stara najava
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing

        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Writing 0 here comes after AddPotez4 and the hand-over. When the game ended above, this
        ' line is skipped.
        l1G5.Text = "0"

    End Sub
    ''' <summary>
    ''' Handles a click on the fours box with the same steps as the fives handler, using kb = "4"
    ''' and requiring the fives box l1G5 to be filled first.
    ''' </summary>
    Private Sub l1G4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G4.Click

        On Error GoTo greska
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Order rule: fours come only after fives hold text, so the column goes sixes, then fives,
        ' then fours.
        If l1G5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim odg As MsgBoxResult = Nothing
            odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If odg = MsgBoxResult.No Then Exit Sub
        End If
        '*************************************
        Dim kb As String = "4"
        With l1G4
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            'kockice
            If l1.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            ' With kb = "4", selected tags 4, 4, 1, 3, 4 give 12.
            If l2.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l3.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l4.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            If l5.Tag = kb Then .Text = CInt(.Text) + CInt(kb)
            SetColor(l1G4, "4")
        End With
        '*************************************
        l1ZG.Text = "0"
        'gornji deo
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        ' The same l1ZG rebuild as in the fives handler, now including the new fours score.
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)
        '*************************************
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + _
        CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + _
        CInt(l1ZG.Text) + CInt(l1ZR.Text) + _
        CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        '*************************************
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        '*************************************
        BrPoteza -= 1

        ' Ending the game here skips the undo record, so no move is stored for the last write.
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        '*************************************

        sndPlay("upis.wav")

        ' The undo entry names the same three total labels that the fives handler records.
        mPonistiUpis.AddPotez4(Me, sender, l1ZG, _
                           l1Zbir1, l1ZBIR, False, True, Nothing, _
                           Nothing, "0", True)

        '*************************************
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' As in the fives handler, this flag and the marker swap below end the turn.
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        'stara najava
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing

        ' The same two-writes-left check can return the turn to this player.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' This error path mirrors the fives handler's: report the error, lower BrPoteza, then finish or
' end the game.
greska:

        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        '*************************************

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZG, _
                           l1Zbir1, l1ZBIR, False, True, Nothing, _
                           Nothing, "0", True)

        '*************************************
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        'stara najava
        lBacanje.Tag = "" : l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing
        l4.Image = Nothing : l5.Image = Nothing

        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Zero is written last, after the undo record and the turn change, and only if the game
        ' did not end.
        l1G4.Text = "0"
    End Sub

#End Region
End Class
