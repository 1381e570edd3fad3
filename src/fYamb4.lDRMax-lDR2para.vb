' Handles clicks on three cells of player one's directed column. The maximum and minimum cells
' take the plain sum of the five chosen dice, and the two-pairs cell is scored by
' mDetermine1.ScoreDvaPara. Each handler rejects the click unless it is player one's turn, nothing
' has been written yet, no announcement is pending and this very cell is the directed one showing
' "D". After writing, it updates the dependent cell (lZ2SN or lZ3SN), recomputes the column total
' and the grand total in lZBIR, and spends one move of BrPoteza, ending the game through GameOver4
' at zero. Otherwise it logs the move with AddPotez4, clears the shared turn flags and passes the
' turn to player two by swapping pct1 and pct2 and emptying the dice.
Imports System.IO.Directory
Imports Microsoft.VisualBasic
Imports System.Drawing.Color

Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the sum of the five chosen dice into the directed maximum cell, then reruns the
    ''' max/min formula for lZ2SN.
    ''' </summary>
    Private Sub lDRMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDRMax.Click
        ' Any runtime error, such as CInt on a non-numeric cell, jumps to greska, which still
        ' spends the move and hands over the turn.
        On Error GoTo greska
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation, "WeldeRio Yamb") : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "WeldeRio Yamb") : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "WeldeRio Yamb") : Exit Sub
        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        ' The cell must show "D", the mark of the directed cell. A cell already holding a number
        ' therefore can't be written again through this handler.
        If Dirigovano = True And lDRMax.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        ' All five Tags must be filled; each is read as a number, and only their sum matters here.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        lDRMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' treći zgrade
        If lDRMax.Text <> "" And lDRMin.Text <> "" And lDR1.Text <> "" Then
            ' A minimum equal to or above the maximum scores 0. For example, max 20 and min 20
            ' gives 0.
            If CInt(lDRMin.Text) >= CInt(lDRMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lDR1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                ' Difference times the value in lDR1, e.g. max 27, min 9 and lDR1 2 gives 18 × 2 =
                ' 36.
                lZ2SN.Text = (CInt(lDRMax.Text) - CInt(lDRMin.Text)) * CInt(lDR1.Text)
                ' Results of 60 or more get 30 extra: max 28, min 8 and lDR1 3 give 20 × 3 = 60,
                ' stored as 90.
                If CInt(lZ2SN.Text) >= 60 Then
                    lZ2SN.Text = CInt(lZ2SN.Text) + 30
                End If
            End If
        End If
        'sabiranje zbirova
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' lZbir2 sums eight cells of this column, so each must hold an integer or CInt raises into
        ' greska. The grand total then adds all three column totals.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the writes left. Reaching zero ends the game before the turn handoff
        ' below.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            ' GameOver4 gets this player's total and name, then l1ZBIR and lPlayer2's name.
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The move is logged with the clicked cell, the dependent cell, the column total, the
        ' grand total and lZ2SN's new text.
        AddPotez4(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
        ' Resetting both throw counters and enabling both throw buttons prepares the board for the
        ' next throw.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' With Dirigovano False, the guard at the top rejects every directed cell until it is set
        ' again.
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRMax.ForeColor = lSample.ForeColor
        SetColor(lDRMax, "Max")
        ' Upisano True makes the guard at the top refuse a second write.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        'promena
        pct1.Visible = False
        ' Hiding pct1 makes the first guard reject player one's clicks. Emptying the Tags makes
        ' the five-dice check fail until new dice are chosen.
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
' The error path repeats the normal bookkeeping without recomputing anything and without SetColor.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "WeldeRio Yamb")
        BrPoteza = BrPoteza - 1      'dodato zbog overflow-a
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRMax.ForeColor = lSample.ForeColor
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        'promena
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' This runs last, after AddPotez4 logged lZ2SN's text, so the cell itself ends as 0.
        lDRMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Mirrors lDRMax_Click for the minimum cell, with "Min" passed to SetColor. The same lZ2SN
    ''' formula runs whichever of max and min is written later.
    ''' </summary>
    Private Sub lDRMin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDRMin.Click
        On Error GoTo greska
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation, "WeldeRio Yamb") : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "WeldeRio Yamb") : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "WeldeRio Yamb") : Exit Sub
        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        If Dirigovano = True And lDRMin.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        ' When max or lDR1 is still empty, the condition below fails and lZ2SN keeps its value.
        lDRMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' treći zgrade
        If lDRMax.Text <> "" And lDRMin.Text <> "" And lDR1.Text <> "" Then
            ' Reached only once max, min and lDR1 all hold values. The last of them to be filled
            ' therefore fixes lZ2SN, e.g. min 25 against max 24 gives 0.
            If CInt(lDRMin.Text) >= CInt(lDRMax.Text) Then
                lZ2SN.Text = "0"
            ElseIf lDR1.Text = "0" Then
                lZ2SN.Text = "0"
            Else
                lZ2SN.Text = (CInt(lDRMax.Text) - CInt(lDRMin.Text)) * CInt(lDR1.Text)
                If CInt(lZ2SN.Text) >= 60 Then
                    lZ2SN.Text = CInt(lZ2SN.Text) + 30
                End If
            End If
        End If
        'sabiranje zbirova
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Same move count and game-over check as for the maximum cell.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRMin.ForeColor = lSample.ForeColor
        SetColor(lDRMin, "Min")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        'promena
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
' The error path mirrors the one in lDRMax_Click.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "WeldeRio Yamb")
        BrPoteza = BrPoteza - 1      'dodato zbog overflow-a
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDRMin.ForeColor = lSample.ForeColor
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        'promena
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' The minimum cell ends as 0 after the move was already logged.
        lDRMin.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores two pairs into the directed cell and adds a nonzero score to the running value in
    ''' lZ3SN instead of recomputing it.
    ''' </summary>
    Private Sub lDR2para_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDR2para.Click
        On Error GoTo greska
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation, "WeldeRio Yamb") : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "WeldeRio Yamb") : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "WeldeRio Yamb") : Exit Sub
        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        If Dirigovano = True And lDR2para.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information, "WeldeRio Yamb") : Exit Sub
        Dim iRezultat As MsgBoxResult
        ' Any number of dice may be chosen here. Only when none is chosen does the player have to
        ' confirm.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then iRezultat = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo, "WeldeRio Yamb")
        ' When no prompt was shown, iRezultat keeps its default, which is not No, so scoring
        ' proceeds.
        If iRezultat = MsgBoxResult.No Then Exit Sub
        ' All five Tags are passed as strings, empty ones included, and the result is stored as
        ' text.
        lDR2para.Text = mDetermine1.ScoreDvaPara(CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))

        ' treći zgrade
        If lDR2para.Text <> "0" Then lZ3SN.Text = CInt(lZ3SN.Text) + CInt(lDR2para.Text)

        'sabiranje zbirova
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        ' lZ3SN grows by each nonzero score, e.g. 40 plus 23 becomes 63, while a 0 leaves it as it
        ' was. lZbir3 then sums eight column cells and feeds the grand total.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Unlike the max/min handlers, this passes False and "0" rather than the dependent cell's
        ' text.
        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        ' The colour is set straight to Yellow instead of copied from lSample.
        lDR2para.ForeColor = Yellow
        SetColor(lDR2para, "2para")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        'promena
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        Exit Sub
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical, "WeldeRio Yamb")
        BrPoteza = BrPoteza - 1      'dodato zbog overflow-a
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZ3SN, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        lDR2para.ForeColor = Yellow
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        'promena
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' On the error path the two-pairs cell ends as 0 after the move was logged.
        lDR2para.Text = "0"
    End Sub

End Class
