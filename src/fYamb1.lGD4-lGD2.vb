' Scores the 4s, 3s and 2s cells of a column that is filled from the bottom up, one click handler
' per cell. Each handler works the same way. It checks the shared turn flags Upisano, Najava and
' SlNajava, and checks that the cell below is already filled. It then sums the chosen dice that
' show the cell's face and rebuilds lZGD from lGD1 to lGD6, then lZbir1, then lZBIR. Last, it
' spends one of BrPoteza's remaining entries and either ends the game or resets the board for the
' next throw.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region "Gornji Dio Tabele"

    ''' <summary>
    ''' Writes the 4s score into lGD4, but only while lGD5 already holds a value and nothing has
    ''' been written or announced this turn.
    ''' </summary>
    Private Sub lGD4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD4.Click
        On Error GoTo L0
        ' The guards are checked in order and each one leaves without changing any state, so a
        ' rejected click costs no entry.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lGD5.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' y keeps its default value unless the prompt is shown, and the default is not
        ' MsgBoxResult.No, so the handler goes on when at least one die has a Tag.
        Dim y As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then y = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If y = MsgBoxResult.No Then Exit Sub
        Dim j As String = "4"
        With lGD4
            ' This check comes after the no-dice prompt, so a filled cell can still show that
            ' prompt first.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Only dice whose Tag equals "4" add to the score. For example, Tags
            ' "4","4","2","","4" give 0+4+4+4 = 12.
            .Text = "0"
            If l1.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l2.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l3.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l4.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l5.Tag = j Then .Text = CInt(.Text) + CInt(j)
            SetColor(lGD4, "4")
        End With
        ' The column subtotal is rebuilt from scratch and empty cells are skipped. For example,
        ' lGD6=18, lGD5=10 and lGD4=12 with the rest empty give lZGD=40.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        ' All eight subtotal labels and the three sum labels must hold numeric text here,
        ' otherwise CInt raises and control jumps to L0.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the entries left. At zero, GameOver gets the grand total and the player
        ' name, and the reset below is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez1 gets the form, the clicked cell and the freshly updated lZGD, lZbir1 and
        ' lZBIR.
        AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Setting Upisano makes the first guard reject any further entry until it is cleared
        ' elsewhere. cBacaj is re-enabled so the next throw can start.
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
' Any runtime error above ends up here. The move still counts and the board is reset the same way
' as on success.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' On this path the cell is forced to "0" after the reset, which covers a failure that
        ' happened partway through scoring.
        lGD4.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lGD4_Click, for the 3s cell, and it is allowed only once lGD4 is filled.
    ''' </summary>
    Private Sub lGD3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD3.Click
        On Error GoTo L0
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lGD4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim y As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then y = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If y = MsgBoxResult.No Then Exit Sub
        Dim j As String = "3"
        With lGD3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            ' Each die Tagged "3" adds 3. For example, Tags "3","","3","6","" give 6.
            If l1.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l2.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l3.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l4.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l5.Tag = j Then .Text = CInt(.Text) + CInt(j)
            SetColor(lGD3, "3")
        End With
        ' Because lGD4 is required before this cell, lZGD here always includes lGD4, lGD5 and lGD6
        ' when they hold values.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
L0:
        ' The error text is shown first, then the move is counted, so one failed entry still uses
        ' up one of the BrPoteza entries.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The cell is set to "0" only when the game did not end in the block above.
        lGD3.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow for the 2s cell, which needs lGD3 filled, so lGD1 is the only cell of this group
    ''' that can still be empty.
    ''' </summary>
    Private Sub lGD2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lGD2.Click
        On Error GoTo L0
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf lGD3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim y As MsgBoxResult
        ' The Tags are compared as text, so an empty string means the die is not chosen.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then y = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If y = MsgBoxResult.No Then Exit Sub
        Dim j As String = "2"
        With lGD2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            ' Each die Tagged "2" adds 2. For example, all five Tagged "2" give 10, and no match
            ' gives 0.
            If l1.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l2.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l3.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l4.Tag = j Then .Text = CInt(.Text) + CInt(j)
            If l5.Tag = j Then .Text = CInt(.Text) + CInt(j)
            SetColor(lGD2, "2")
        End With
        ' The recomputed lZGD feeds lZbir1, which together with lZbir2 and lZbir3 forms lZBIR.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        If lGD2.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        If lGD3.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        If lGD4.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        If lGD5.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        If lGD6.Text <> "" Then lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
L0:
        ' Control reaches this point through On Error GoTo L0 and goes through the same counting
        ' and reset as the success path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' The cell is given a "0" score after a failed entry, so it counts as filled from now on.
        lGD2.Text = "0"
    End Sub

#End Region

End Class
