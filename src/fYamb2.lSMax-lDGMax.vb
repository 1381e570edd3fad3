' Handles clicks on the Max cells of three scoring columns on the two-player form. Each handler
' checks that the entry is allowed, writes the sum of the five selected dice into the cell and
' recomputes that column's Zbir2 score and the grand totals. It then consumes one move from
' mMain.BrPoteza and either ends the game through mMain.GameOver2 or hands the turn to the other
' player. The handlers share the mMain flags Upisano, Najava and SlNajava and the pct1/pct2 turn
' indicators.
Option Explicit On

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs the same pipeline as the other two handlers, on the lSMax, lSMin and lS1 cells and the
    ''' lZ2S column score: guard checks, dice sum, column score, totals, end of turn.
    ''' </summary>
    Private Sub lSMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lSMax.Click

        ' Any runtime error, such as CInt failing on a non-numeric label, jumps to L0, which still
        ' ends the turn.
        On Error GoTo L0
        ' pct1 being visible means this board's player is on turn. A hidden pct1 rejects the click
        ' without touching any state.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set after a successful entry and blocks a second entry in the same turn.
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A cell can be written only once. Any non-empty text, including "0", counts as filled.
        If lSMax.Text <> "" Then 'ako je polje vec popunjeno
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' While a type or a free type is announced, Max cells cannot be written here.
        If mMain.Najava = True Then  'ako je igrač najavio tip
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then  'ako je igrač najavio slobodan tip
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' All five dice must carry a value in Tag before a sum can be entered.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The cell score is the plain sum of the five die values, so five sixes give 30.
        lSMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(lSMax, "Max")
        'Broj poena u Zbiru 2
        If lSMax.Text <> "" And lSMin.Text <> "" And lS1.Text <> "" Then
            ' The column score needs the Max, Min and 1 cells all filled. If Min is not below Max,
            ' the score is 0. If those cells are incomplete, lZ2S keeps its current text.
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
                GoTo 10
            End If
            ' A zero in the ones cell forces 0. The formula would give 0 anyway, but this skips
            ' the bonus check.
            If lS1.Text = "0" Then lZ2S.Text = "0" : GoTo 10
            ' For example, Max 28, Min 8 and three ones give (28 - 8) * 3 = 60.
            lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
            ' A score of 60 or more earns a 30-point bonus, so the 60 above becomes 90.
            If CInt(lZ2S.Text) >= 60 Then lZ2S.Text = CInt(lZ2S.Text) + 30
        End If
10:     lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' Label 10 is reached on every path. Each of the eight lZ2 labels and the three lZbir
        ' labels must hold an integer string, otherwise CInt raises and control goes to L0.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' The move counter drops before the check, so the entry that brings it to 0 ends the game.
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            ' Game over passes both players' totals and names, then exits before any turn handoff.
            mMain.GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            ' Records the move through mPonistiUpis.AddPotez2, passing the clicked cell, the three
            ' score labels it changed and the column score's new text.
            mPonistiUpis.AddPotez2(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            mMain.Upisano = True
            ' Resets the throw counter and enables throwing for the next turn, then swaps the turn
            ' indicator from pct1 to pct2.
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If
        Exit Sub

' After showing the error, the same move accounting and handoff run as on the normal path, so a
' failed entry still uses up the turn.
L0:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez2(Me, sender, lZ2S, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2S.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            mMain.Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If
        ' Writes "0" into the cell only after the handoff, and only when the game did not end on
        ' this move.
        lSMax.Text = "0"
    End Sub


    ''' <summary>
    ''' Same steps as lSMax_Click, applied to the lGDMax, lGDMin and lGD1 cells and the lZ2GD column
    ''' score.
    ''' </summary>
    Private Sub lGDMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGDMax.Click

        On Error GoTo L0
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lGDMax.Text <> "" Then 'ako je polje vec popunjeno
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Najava = True Then  'ako je igrač najavio tip
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then  'ako je igrač najavio slobodan tip
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The dice sum is written before the column score is checked, so the comparison below sees
        ' the new Max value.
        lGDMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(lGDMax, "Max")
        'Broj poena u Zbiru 2
        If lGDMax.Text <> "" And lGDMin.Text <> "" And lGD1.Text <> "" Then
            ' With Max 25, Min 10 and two ones, the score is (25 - 10) * 2 = 30, below 60, so no
            ' bonus is added.
            If CInt(lGDMin.Text) >= CInt(lGDMax.Text) Then
                lZ2GD.Text = "0"
                GoTo 10
            End If
            If lGD1.Text = "0" Then lZ2GD.Text = "0" : GoTo 10
            lZ2GD.Text = (CInt(lGDMax.Text) - CInt(lGDMin.Text)) * CInt(lGD1.Text)
            If CInt(lZ2GD.Text) >= 60 Then lZ2GD.Text = CInt(lZ2GD.Text) + 30
        End If
10:     lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            ' The undo record names lZ2GD as the changed column score, alongside lZbir2 and lZBIR.
            mPonistiUpis.AddPotez2(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            mMain.Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If
        Exit Sub

L0:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez2(Me, sender, lZ2GD, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2GD.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            mMain.Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If
        ' On the error path this cell ends as "0" unless GameOver2 already exited the handler.
        lGDMax.Text = "0"
    End Sub

    ''' <summary>
    ''' Same steps as lSMax_Click for the lDGMax, lDGMin and lDG1 cells and lZ2DG. It adds one
    ''' ordering check before the dice check.
    ''' </summary>
    Private Sub lDGMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lDGMax.Click

        On Error GoTo L0
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If lDGMax.Text <> "" Then 'ako je polje vec popunjeno
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Najava = True Then  'ako je igrač najavio tip
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.SlNajava = True Then  'ako je igrač najavio slobodan tip
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A Max entry in this column is refused while lDG6 is still blank.
        If lDG6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If
        lDGMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        mMain.SetColor(lDGMax, "Max")
        'Broj poena u Zbiru 2
        If lDGMax.Text <> "" And lDGMin.Text <> "" And lDG1.Text <> "" Then
            ' This column uses the same rule as the other two: Min not below Max scores 0,
            ' otherwise (Max - Min) * ones.
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then
                lZ2DG.Text = "0"
                GoTo 10
            End If
            If lDG1.Text = "0" Then lZ2DG.Text = "0" : GoTo 10
            lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
            ' The 30-point bonus applies from exactly 60 upward.
            If CInt(lZ2DG.Text) >= 60 Then lZ2DG.Text = CInt(lZ2DG.Text) + 30
        End If
10:     lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            ' The undo record passes lZ2DG and its new text so the column score can be traced back
            ' to this entry.
            mPonistiUpis.AddPotez2(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            mMain.Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If
        Exit Sub

L0:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza -= 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        Else
            mMain.sndPlay("upis.wav")
            mPonistiUpis.AddPotez2(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            mMain.Upisano = True
            OcistiSvaPolja()
            pct1.Visible = False
            pct2.Visible = True
        End If
        ' On the error path this marks the Max cell as "0", so later clicks see it as filled.
        lDGMax.Text = "0"
    End Sub


End Class
