' Handles clicks on three cells of the score sheet: the fives and sixes cells, whose column total
' is lZR inside section total lZbir1, and the two-pairs cell, whose column total is lZ3D inside
' section total lZbir3. Each handler follows the same sequence. It first rejects the entry if
' Upisano, Najava or SlNajava is set, or if the roll count or the cell's state forbids it. It then
' scores the dice from the Tag values of l1 to l5 and refreshes the column, section and grand
' (lZBIR) totals. Finally it decrements BrPoteza, which ends the game at zero, or records the move
' through AddPotez1, resets lBacanje, re-enables cBacaj, sets Upisano and calls OcistiSvaPolja.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub lR5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR5.Click
        ' A runtime error, such as CInt on text that isn't a number, jumps to Err. That path still
        ' completes the move.
        On Error GoTo Err
        Dim vbyn As MsgBoxResult
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This column accepts an entry only while lBacanje reads "1", the state right after the
        ' first roll.
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        ' vbyn keeps its default value when any die has a tag, so the next line exits only when
        ' the user answers No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then vbyn = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If vbyn = vbNo Then Exit Sub
        Dim ce As String = "5"
        With lR5
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' The cell starts at 0 and gains 5 for each die tagged "5". For example, tags 5, 5, 2,
            ' 5 and empty give 15, and a throw with no fives gives 0.
            .Text = "0"
            If l1.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l2.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l3.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l4.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l5.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            mMain.SetColor(lR5, "5")
        End With

        ' lZR is rebuilt from all six cells on every entry and skips empty ones, so the bonus
        ' below is never added twice.
        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        ' The bonus of 30 applies only when all six cells are filled and they sum to at least 60.
        ' For example, 62 becomes 92, while 59 stays 59.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30

        ' Every one of the eight first-section totals must already hold a number, or CInt raises
        ' an error and control goes to Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text) 'zbir prvog dela
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) 'Total score

        ' BrPoteza counts the entries that remain. When it reaches zero, GameOver receives the
        ' grand total and the player name, and the remaining steps are skipped.
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
Exit Sub
' The error path repeats the completion steps, so a failed entry still uses up a move. It then
' forces the cell to "0".
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lR5.Text = "0"
    End Sub

    ''' <summary>
    ''' Works the same way as lR5_Click but counts sixes. For example, three dice tagged "6" give
    ''' 18.
    ''' </summary>
    Private Sub lR6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR6.Click
        On Error GoTo Err
        Dim vbyn As MsgBoxResult
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If lBacanje.Text <> "1" Then MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then vbyn = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If vbyn = vbNo Then Exit Sub
        Dim ce As String = "6"
        With lR6
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l2.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l3.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l4.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            If l5.Tag = ce Then .Text = CInt(.Text) + CInt(ce)
            mMain.SetColor(lR6, "6")
        End With

        lZR.Text = "0"
        If lR1.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        If lR2.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        If lR3.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        If lR4.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        If lR5.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        If lR6.Text <> "" Then lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text) 'zbir prvog dela
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) 'Total score

        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' The error path consumes the move the same way and leaves lR6 at "0".
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lR6.Text = "0"
    End Sub

    Private Sub lD2para_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lD2para.Click
        On Error GoTo Err
        Dim vbyn As MsgBoxResult
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        ' Here the filled-cell check runs before the flag checks, unlike in the fives and sixes
        ' handlers.
        If lD2para.Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' This cell is accepted only after lDMin holds a value.
        If lDMin.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then vbyn = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        If vbyn = vbNo Then Exit Sub

        ' ScoreDvaPara turns the five die tags into the value for this cell.
        lD2para.Text = ScoreDvaPara(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        mMain.SetColor(lD2para, "2para")

        ' lZ3D is increased by the new value rather than rebuilt, so it must already hold the sum
        ' of this column's earlier entries.
        lZ3D.Text = CInt(lZ3D.Text) + CInt(lD2para.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + CInt(lZ3N.Text) 'zbir treceg dela
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text) 'Total score

        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The last argument is False here, while the fives and sixes handlers pass True with lZR
        ' and lZbir1.
        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
Exit Sub
' Even after an error, the move is counted and logged, and the two-pairs cell is set to "0".
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1 : If BrPoteza = 0 Then GameOver(lZBIR.Text, lPlayer.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3D, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        lD2para.Text = "0"
    End Sub

End Class
