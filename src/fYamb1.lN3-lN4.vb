' Two click handlers write a score into the cells lN3 and lN4, counting dice whose Tag equals 3 or
' 4 respectively. Each one runs the same guards on the shared flags Upisano, RightButton, SlNajava
' and Najava and on the lBacanje label. It then fills the cell, recomputes the lZN column total
' and the lZbir1 and lZBIR sums, and decrements BrPoteza. It either ends the game or records the
' move and resets the board for the next throw. If a runtime error occurs, the greska block still
' completes the turn and writes 0 into the cell.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region "Za zaokruzenje"

    Private Sub lN3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN3.Click
        Dim odgovor As MsgBoxResult
        On Error GoTo greska
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Consumes a pending right-click flag so this click is ignored once.
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' With nothing announced, a write is only accepted while lBacanje reads "1"; with an
        ' announcement, only the cell holding "N" may be written.
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lN3.Text <> "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' odgovor stays at its default when no prompt was shown, so it only stops here if the user
        ' answered No.
        If odgovor = MsgBoxResult.No Then Exit Sub
        Dim countGarnitura As String = "3"
        With lN3
            ' "N" counts as empty because it marks the announced cell still waiting for its value.
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            .ForeColor = Color.Yellow
            ' Each die tagged "3" adds 3. For example, tags 3, 3, 5, 3 and empty give 0+3+3+3 = 9;
            ' with no matching die the cell keeps 0.
            If l1.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l2.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l3.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l4.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l5.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            SetColor(lN3, "3")
        End With
        lZN.Text = "0"
        ' Empty cells are skipped, so the total is a running sum of filled cells only.
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        ' The 30-point bonus applies only once all six cells are filled. For example,
        ' 3+8+9+16+20+24 = 80 is at least 60, so lZN becomes 110.
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If
        ' Every label summed here must hold a number; a non-numeric one raises an error that jumps
        ' to greska.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' On the last move the handler stops after GameOver, so the sound, move record and reset
        ' below are skipped.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Upisano = True makes the first guard reject further writes until it is cleared
        ' elsewhere.
        Najava = False : Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Errors still consume the move and finish the turn exactly like the normal path.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False : Upisano = True
        OcistiSvaPolja()
        ' Set after OcistiSvaPolja so the cell ends as a yellow 0 whatever was partly written
        ' before the error.
        lN3.Text = "0"
        lN3.ForeColor = Color.Yellow
    End Sub

    Private Sub lN4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lN4.Click
        Dim odgovor As MsgBoxResult
        On Error GoTo greska
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If RightButton = True Then RightButton = False : Exit Sub
        If SlNajava Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = False And lBacanje.Text <> "1" Then MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True And lN4.Text <> "N" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = MsgBoxResult.No Then Exit Sub
        ' Same flow as lN3_Click, except that each die tagged "4" adds 4; for example, two such
        ' dice give 8.
        Dim countGarnitura As String = "4"
        With lN4
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            .ForeColor = Color.Yellow
            If l1.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l2.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l3.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l4.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            If l5.Tag = countGarnitura Then .Text = CInt(.Text) + CInt(countGarnitura)
            SetColor(lN4, "4")
        End With


        lZN.Text = "0"
        If lN1.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        If lN2.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        If lN3.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        If lN4.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        If lN5.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        If lN6.Text <> "" Then lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            ' Bonus rule identical to lN3_Click: all six cells filled and a total of at least 60
            ' adds 30.
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        ' Reaching zero moves ends the game here, before the move is recorded.
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False : Upisano = True
        OcistiSvaPolja()
        Exit Sub
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver(CInt(lZBIR.Text), lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False : Upisano = True
        OcistiSvaPolja()
        ' Forces a yellow 0 into this cell after an error, after the shared turn reset.
        lN4.Text = "0"
        lN4.ForeColor = Color.Yellow
    End Sub

#End Region

End Class
