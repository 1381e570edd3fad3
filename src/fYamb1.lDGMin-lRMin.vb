' Three click handlers record a Min entry in the DG, G and R columns of the second score block.
' Each runs its guards, writes the sum of the Tag values of l1 through l5 into its Min label, and
' derives the column's score cell once that column's Max, Min and 1 cells are all filled. The
' second-block and grand totals are then rebuilt, one move is taken off BrPoteza, and the turn is
' closed through AddPotez1 and OcistiSvaPolja so the next throw can begin. Any runtime error jumps
' to a handler that still closes the turn and leaves the Min label at "0".
Imports System.Math
Imports WMPLib
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    Private Sub lDGMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDGMin.Click
        ' Any error below, including CInt on an empty label, lands at gMsg, so the move is still
        ' spent rather than left half done.
        On Error GoTo gMsg
        ' Guards run in order and each exits before any state changes; Upisano blocks a second
        ' entry within the same turn.
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lDGMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The DG Min cell opens only once lDG2para has a value.
        If lDG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' A Tag left as Nothing also compares equal to "" here, so it is rejected the same way as
        ' an empty one.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        ' Each Tag goes through CInt, so a non-numeric Tag raises an error and routes to gMsg.
        lDGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lDGMin, "Min")

        ' If Max or the 1 cell is still empty, the score cell keeps its current text and only the
        ' totals are recomputed.
        If Not lDGMax.Text = "" And Not lDGMin.Text = "" And Not lDG1.Text = "" Then
            ' A Min at or above Max, or a 1 cell of "0", scores zero, and the GoTo skips the bonus
            ' check.
            If CInt(lDGMin.Text) >= CInt(lDGMax.Text) Then lZ2DG.Text = "0" : GoTo nddg
            If lDG1.Text = "0" Then lZ2DG.Text = "0" : GoTo nddg
            ' Example: Max 28, Min 8 and a 1 cell of 4 give (28-8)*4 = 80, which is 60 or more, so
            ' 30 is added for 110. Max 25, Min 9 and 3 give 48 with no bonus.
            lZ2DG.Text = (CInt(lDGMax.Text) - CInt(lDGMin.Text)) * CInt(lDG1.Text)
            If CInt(lZ2DG.Text) >= 60 Then lZ2DG.Text = CInt(lZ2DG.Text) + 30
        End If

' All eight score labels must hold numeric text, because CInt of an empty string throws and sends
' control to gMsg.
nddg:   lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        ' On the last move GameOver receives the grand total, and the sound, AddPotez1, the turn
        ' reset and OcistiSvaPolja are all skipped.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)
        ' Resetting lBacanje, re-enabling cBacaj and setting Upisano lets a new throw start while
        ' refusing any further entry this turn.
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True

        OcistiSvaPolja()
        Exit Sub
' The handler repeats the turn-closing steps, so an error still consumes a move and records
' whatever the score cell holds.
gMsg:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2DG, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2DG.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True

        OcistiSvaPolja()
        ' This is set after OcistiSvaPolja, so the cell reads "0" and the filled-field guard
        ' rejects later clicks on it.
        lDGMin.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lDGMin_Click, applied to the G column and its score cell lZ2G.
    ''' </summary>
    Private Sub lGMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGMin.Click
        On Error GoTo gMsg
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lGMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The G Min cell opens only once lG2para has a value.
        If lG2para.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        lGMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lGMin, "Min")

        If Not lGMax.Text = "" And Not lGMin.Text = "" And Not lG1.Text = "" Then
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then lZ2G.Text = "0" : GoTo ndg
            If lG1.Text = "0" Then lZ2G.Text = "0" : GoTo ndg
            ' The same formula and 60-point threshold apply, for example Max 30, Min 10 and 3 give
            ' 60, which becomes 90.
            lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
            If CInt(lZ2G.Text) >= 60 Then lZ2G.Text = CInt(lZ2G.Text) + 30
        End If

ndg:    lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True

        OcistiSvaPolja()
        Exit Sub
gMsg:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2G, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2G.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True

        OcistiSvaPolja()
        lGMin.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow for the R column, with a different turn condition.
    ''' </summary>
    Private Sub lRMin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRMin.Click
        On Error GoTo rMsg
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Not lRMin.Text = "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' Entry is allowed only when lBacanje reads exactly "1", rather than depending on a second
        ' cell as DG and G do.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information) : Exit Sub

        lRMin.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(lRMin, "Min")

        If Not lRMax.Text = "" And Not lRMin.Text = "" And Not lR1.Text = "" Then
            If CInt(lRMin.Text) >= CInt(lRMax.Text) Then lZ2R.Text = "0" : GoTo ndr
            If lR1.Text = "0" Then lZ2R.Text = "0" : GoTo ndr
            lZ2R.Text = (CInt(lRMax.Text) - CInt(lRMin.Text)) * CInt(lR1.Text)
            If CInt(lZ2R.Text) >= 60 Then lZ2R.Text = CInt(lZ2R.Text) + 30
        End If

ndr:    lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True

        OcistiSvaPolja()
        Exit Sub
' As in the other handlers, the error path still spends the move and then forces lRMin to "0".
rMsg:   MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2R, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2R.Text, False)
        lBacanje.Text = 0 : cBacaj.Enabled = True : Upisano = True

        OcistiSvaPolja()
        lRMin.Text = "0"
    End Sub

End Class
