' Two click handlers that each write a score into one cell of a score sheet, then recompute totals
' and end the turn. Each one refuses the click while the shared flags Upisano, Najava or SlNajava
' are set, or when its cell already holds text. It writes Kolona (1) once for every one of l1 to
' l5 whose Tag equals "1". It then rebuilds the column sum, the Max/Min product for that column,
' and lZbir1, lZbir2 and lZBIR. It decrements BrPoteza, calling GameOver at zero; otherwise it
' records the move through mPonistiUpis.AddPotez1, sets Upisano and calls OcistiSvaPolja.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region " Kotaca i donja "

    'Polje Gore-Dole-1
    Private Sub lGD1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD1.Click
        ' Any runtime error jumps to GreskaN1, which still uses up the move, so a failed
        ' calculation never leaves the turn open.
        On Error GoTo GreskaN1
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell is accepted only after lGD2 already holds a value; lDG1 has no such check.
        If Me.lGD2.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub

        Dim ans As MsgBoxResult
        ' ans keeps its default value when any Tag is set, so the No test below passes without
        ' asking.
        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then
            ans = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ans = MsgBoxResult.No Then Exit Sub

        Dim Kolona As String = "1"
        With Me.lGD1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            ' Example: Tags "1", "1", "", "3", "1" give 0+1+1+1 = 3; a non-matching Tag adds
            ' nothing, and no match leaves 0.
            .Text = 0
            If Me.l1.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l2.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l3.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l4.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l5.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            SetColor(Me.lGD1, "1")
        End With

        ' The column sum is rebuilt from scratch over all six cells, skipping empty ones. Example:
        ' 3+8+12+16+15+18 = 72, which passes 60 and becomes 102.
        Me.lZGD.Text = 0
        If Me.lGD1.Text <> "" Then Me.lZGD.Text = CInt(Me.lZGD.Text) + CInt(Me.lGD1.Text)
        If Me.lGD2.Text <> "" Then Me.lZGD.Text = CInt(Me.lZGD.Text) + CInt(Me.lGD2.Text)
        If Me.lGD3.Text <> "" Then Me.lZGD.Text = CInt(Me.lZGD.Text) + CInt(Me.lGD3.Text)
        If Me.lGD4.Text <> "" Then Me.lZGD.Text = CInt(Me.lZGD.Text) + CInt(Me.lGD4.Text)
        If Me.lGD5.Text <> "" Then Me.lZGD.Text = CInt(Me.lZGD.Text) + CInt(Me.lGD5.Text)
        If Me.lGD6.Text <> "" Then Me.lZGD.Text = CInt(Me.lZGD.Text) + CInt(Me.lGD6.Text)
        ' Here the +30 applies as soon as the partial sum reaches 60, however many cells are
        ' filled.
        If CInt(Me.lZGD.Text) >= 60 Then Me.lZGD.Text = CInt(Me.lZGD.Text) + 30

        ' Each of the eight column totals must hold integer text; an empty or non-numeric one
        ' makes CInt fail and sends control to GreskaN1.
        Me.lZbir1.Text = CInt(Me.lZD.Text) + CInt(Me.lZS.Text) + CInt(Me.lZGD.Text) + CInt(Me.lZDG.Text) + CInt(Me.lZG.Text) + CInt(Me.lZR.Text) + CInt(Me.lZSN.Text) + CInt(Me.lZN.Text)
        ' lZ2GD changes only when Max, Min and lGD1 all have values; otherwise it keeps its
        ' previous text. Example: Max 25, Min 8, lGD1 4 gives (25-8)*4 = 68, plus 30 = 98; lGD1 3
        ' gives 51 with no bonus.
        If Me.lGDMax.Text <> "" And Me.lGDMin.Text <> "" And Me.lGD1.Text <> "" Then
            If CInt(Me.lGDMin.Text) >= CInt(Me.lGDMax.Text) Then
                Me.lZ2GD.Text = 0
            ElseIf Me.lGD1.Text = "0" Then
                Me.lZ2GD.Text = 0
            Else
                Me.lZ2GD.Text = (CInt(Me.lGDMax.Text) - CInt(Me.lGDMin.Text)) * CInt(Me.lGD1.Text)
                If CInt(Me.lZ2GD.Text) >= 60 Then Me.lZ2GD.Text = CInt(Me.lZ2GD.Text) + 30
            End If
        End If
        Me.lZbir2.Text = CInt(Me.lZ2D.Text) + CInt(Me.lZ2S.Text) + CInt(Me.lZ2GD.Text) + CInt(Me.lZ2DG.Text) + CInt(Me.lZ2G.Text) + CInt(Me.lZ2R.Text) + CInt(Me.lZ2SN.Text) + CInt(Me.lZ2N.Text)
        Me.lZBIR.Text = CInt(Me.lZbir1.Text) + CInt(Me.lZbir2.Text) + CInt(Me.lZbir3.Text)
        BrPoteza -= 1
        ' At zero the handler exits before the undo record and the reset below, so GameOver
        ' receives the final grand total.
        If BrPoteza = 0 Then GameOver(Me.lZBIR.Text, Me.lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, True, False, lZ2GD, lZbir2, lZ2GD.Text, True)

        '---Vracanje na inicijalno stanje---
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        ' While Upisano stays True, the guard at the top rejects every further cell click.
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

' The error path repeats the end-of-turn steps in the same order as the normal path.
GreskaN1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(Me.lZBIR.Text, Me.lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, True, False, lZ2GD, lZbir2, lZ2GD.Text, True)

        '---Vracanje na inicijalno stanje---
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' This comes after OcistiSvaPolja, so the cell shows "0" and the filled-cell check treats
        ' it as used.
        Me.lGD1.Text = "0"
    End Sub

    'Polje Dole-Gore-1
    Private Sub lDG1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lDG1.Click
        On Error GoTo GreskaN1
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        Dim ans As MsgBoxResult
        ' A Yes answer, or any Tag being set, lets the write go ahead.
        If Me.l1.Tag = "" And Me.l2.Tag = "" And Me.l3.Tag = "" And Me.l4.Tag = "" And Me.l5.Tag = "" Then
            ans = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ans = MsgBoxResult.No Then Exit Sub

        Dim Kolona As String = "1"
        With Me.lDG1
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub

            ' The count works as in lGD1: each Tag equal to "1" adds 1, so the result ranges from
            ' 0 to 5.
            .Text = 0
            If Me.l1.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l2.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l3.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l4.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            If Me.l5.Tag = Kolona Then .Text = CInt(.Text) + CInt(Kolona)
            SetColor(Me.lDG1, "1")
        End With

        Me.lZDG.Text = 0
        If Me.lDG1.Text <> "" Then Me.lZDG.Text = CInt(Me.lZDG.Text) + CInt(Me.lDG1.Text)
        If Me.lDG2.Text <> "" Then Me.lZDG.Text = CInt(Me.lZDG.Text) + CInt(Me.lDG2.Text)
        If Me.lDG3.Text <> "" Then Me.lZDG.Text = CInt(Me.lZDG.Text) + CInt(Me.lDG3.Text)
        If Me.lDG4.Text <> "" Then Me.lZDG.Text = CInt(Me.lZDG.Text) + CInt(Me.lDG4.Text)
        If Me.lDG5.Text <> "" Then Me.lZDG.Text = CInt(Me.lZDG.Text) + CInt(Me.lDG5.Text)
        If Me.lDG6.Text <> "" Then Me.lZDG.Text = CInt(Me.lZDG.Text) + CInt(Me.lDG6.Text)

        ' Unlike lGD1, the +30 is added only when all six cells of this column are filled and
        ' their sum reaches 60.
        If Me.lDG1.Text <> "" And Me.lDG2.Text <> "" And Me.lDG3.Text <> "" And Me.lDG4.Text <> "" And Me.lDG5.Text <> "" And Me.lDG6.Text <> "" Then
            If CInt(Me.lZDG.Text) >= 60 Then Me.lZDG.Text = CInt(Me.lZDG.Text) + 30
        End If

        Me.lZbir1.Text = CInt(Me.lZD.Text) + CInt(Me.lZS.Text) + CInt(Me.lZGD.Text) + CInt(Me.lZDG.Text) + CInt(Me.lZG.Text) + CInt(Me.lZR.Text) + CInt(Me.lZSN.Text) + CInt(Me.lZN.Text)
        ' The same formula as for lGD1 applies, using lDGMax, lDGMin and lDG1. When Min is not
        ' below Max, or lDG1 is "0", the product is 0.
        If Me.lDGMax.Text <> "" And Me.lDGMin.Text <> "" And Me.lDG1.Text <> "" Then
            If CInt(Me.lDGMin.Text) >= CInt(Me.lDGMax.Text) Then
                Me.lZ2DG.Text = 0
            ElseIf Me.lDG1.Text = "0" Then
                Me.lZ2DG.Text = 0
            Else
                Me.lZ2DG.Text = (CInt(Me.lDGMax.Text) - CInt(Me.lDGMin.Text)) * CInt(Me.lDG1.Text)
                If CInt(Me.lZ2DG.Text) >= 60 Then Me.lZ2DG.Text = CInt(Me.lZ2DG.Text) + 30
            End If
        End If
        Me.lZbir2.Text = CInt(Me.lZ2D.Text) + CInt(Me.lZ2S.Text) + CInt(Me.lZ2GD.Text) + CInt(Me.lZ2DG.Text) + CInt(Me.lZ2G.Text) + CInt(Me.lZ2R.Text) + CInt(Me.lZ2SN.Text) + CInt(Me.lZ2N.Text)
        Me.lZBIR.Text = CInt(Me.lZbir1.Text) + CInt(Me.lZbir2.Text) + CInt(Me.lZbir3.Text)
        BrPoteza -= 1
        ' As in lGD1, reaching zero ends the game before the move is recorded.
        If BrPoteza = 0 Then GameOver(Me.lZBIR.Text, Me.lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, True, False, lZ2DG, lZbir2, lZ2DG.Text, True)

        '---Vracanje na inicijalno stanje---
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub

' Control arrives here from any failed CInt or call above. The move is still consumed.
GreskaN1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(Me.lZBIR.Text, Me.lPlayer.Text) : Exit Sub

        sndPlay("upis.wav")
        mPonistiUpis.AddPotez1(Me, sender, lZDG, lZbir1, lZBIR, True, False, lZ2DG, lZbir2, lZ2DG.Text, True)

        '---Vracanje na inicijalno stanje---
        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' This forces the cell to "0" after the reset, so the cell cannot be written again.
        Me.lDG1.Text = "0"
    End Sub

#End Region

End Class
