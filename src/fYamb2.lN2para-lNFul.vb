' Handles clicks on four scoring cells of one column on the first player's sheet: lN2para,
' lNTriling, lNKenta and lNFul. Each handler runs the same sequence. First, guards check whose
' turn it is, whether an entry was already made, whether a right click is pending and the
' announcement state. Next comes an optional prompt about the dice selected through the Tags of
' l1–l5, then scoring through a Score helper. The value is added into the column total lZ3N, and
' the section total lZbir3 and grand total lZBIR are recomputed. Last, the turn ends and passes to
' the other player by hiding pct1 and showing pct2. A runtime error jumps to a block that still
' ends the turn and writes 0 into the cell.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "INEXPLOCABLE CODE"
    Private Sub lN2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN2para.Click
        ' Any runtime error after this point jumps to label l, which still ends the turn, for
        ' example CInt on text that is not a number.
        On Error GoTo l
        ' pct1 being visible marks this player's turn, so clicks while it is hidden are refused.
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' A pending right-button flag swallows exactly this one click and clears itself, with no
        ' message.
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Without an announcement the cell can only be written when lBacanje reads "1". For
        ' example, a click on throw 2 is refused here.
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' During an announcement, the announced cell is the one whose text is "N", so a click on
        ' any other cell is refused.
        If Najava = True And lN2para.Text <> "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Empty text means unused and "N" means announced but still open. Any other text is an
        ' existing score.
        If lN2para.Text <> "" And lN2para.Text <> "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        Dim z As MsgBoxResult
        ' z keeps its default value of 0 when no prompt is shown, and 0 is not MsgBoxResult.No, so
        ' scoring goes ahead. Here the prompt appears only when all five Tags are empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            z = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If z = MsgBoxResult.No Then Exit Sub
        ' The score is written into the cell as text before any totals are touched, so the CInt
        ' calls below read it back from the label.
        lN2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lN2para.ForeColor = Color.Yellow
        SetColor(lN2para, "2para")

        ' Totals update in order: the column, then the section as the sum of the eight column
        ' totals, then the grand total as the sum of the three sections. For example, lZ3N at 40
        ' plus a cell of 20 gives 60, which then flows into lZbir3 and lZBIR.
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lN2para.Text)

        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the moves left. When it reaches 0, GameOver2 receives both players'
        ' totals and names, and the handler exits before the turn-ending steps below.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' AddPotez2 receives the clicked cell together with the column, section and grand total
        ' labels that were just changed.
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        ' Turn reset: the throw count goes back to 0, the throw button is enabled again, the
        ' announcement is cleared, and Upisano is set so a second entry this turn is refused.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        ' Swapping the two indicators hands the turn to the other player.
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
l:
        ' The error path repeats the turn-ending steps, so a failed entry still uses up a move.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' The failed cell is shown as 0 in the same yellow as a normal entry.
        lN2para.Text = "0"
        lN2para.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Same flow as lN2para_Click, with scoring done by ScoreTriling and the colour keyed by
    ''' "Triling".
    ''' </summary>
    Private Sub lNTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNTriling.Click
        On Error GoTo l
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNTriling.Text <> "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lNTriling.Text <> "" And lNTriling.Text <> "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        Dim z As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            z = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If z = MsgBoxResult.No Then Exit Sub
        lNTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lNTriling.ForeColor = Color.Yellow
        SetColor(lNTriling, "Triling")

        ' The value of this cell also goes into the shared total lZ3N, the same label the other
        ' three handlers add to.
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNTriling.Text)

        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
l:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' On error this cell is left showing 0 after the turn has passed to the other player.
        lNTriling.Text = "0"
        lNTriling.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Same flow again, except for two differences: the dice prompt condition and the extra
    ''' argument passed to the scorer.
    ''' </summary>
    Private Sub lNKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNKenta.Click
        On Error GoTo l
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNKenta.Text <> "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lNKenta.Text <> "" And lNKenta.Text <> "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        Dim z As MsgBoxResult
        ' Unlike the first two handlers, this prompt fires when any one of the five Tags is empty
        ' (Or, not And). For example, four selected dice trigger it.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            z = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If z = MsgBoxResult.No Then Exit Sub
        ' Only this scorer also receives lBacanje, the current throw count, ahead of the five die
        ' Tags.
        lNKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lNKenta.ForeColor = Color.Yellow
        SetColor(lNKenta, "Kenta")

        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNKenta.Text)

        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
l:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' As in the other handlers, the cell ends at 0 when the error path runs.
        lNKenta.Text = "0"
        lNKenta.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Same flow as lNKenta_Click, but ScoreFul receives only the five die Tags and not the throw
    ''' count.
    ''' </summary>
    Private Sub lNFul_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lNFul.Click
        On Error GoTo l
        If pct1.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava = True Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lNFul.Text <> "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lNFul.Text <> "" And lNFul.Text <> "N" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        Dim z As MsgBoxResult
        ' The prompt fires when at least one die is unselected, the same condition as in
        ' lNKenta_Click.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            z = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If z = MsgBoxResult.No Then Exit Sub
        ' The colour for this cell is set through SetColor with the key "Ful".
        lNFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lNFul.ForeColor = Color.Yellow
        SetColor(lNFul, "Ful")

        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNFul.Text)

        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
l:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez2(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' The error path closes like the other three handlers, with the cell showing 0 in yellow.
        lNFul.Text = "0"
        lNFul.ForeColor = Color.Yellow
    End Sub

#End Region

End Class
