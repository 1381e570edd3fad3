' Handles clicks on two cells of the l1G* scoring column, on the side enabled while pct2 is
' visible. The column must be filled from the bottom up: l1G4 opens only after l1G5 is filled, and
' l1G3 only after l1G4. Each accepted click writes the total of the held dice showing that cell's
' face value. It then recomputes the column subtotal l1ZG, the row total l1Zbir1 and the grand
' total l1ZBIR. Finally it counts down BrPoteza and either ends the game or passes the turn by
' swapping pct2 for pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "Label Clicks"
    ''' <summary>
    ''' Refuses the click if it is not this side's turn, if a score was already written this turn,
    ''' if either announcement flag is set, or if the cell below is still empty.
    ''' </summary>
    Private Sub l1G4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G4.Click
        Dim a As MsgBoxResult


        ' Any runtime error jumps to Err1, which still ends the turn rather than leaving it half
        ' done.
        On Error GoTo Err1

        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation): Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation): Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information): Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information): Exit Sub
        If l1G5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information): Exit Sub


        ' When no die is held (all five Tags empty), the player is asked to confirm, because going
        ' on writes 0 into the cell.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        ' a keeps its default value when the prompt is skipped, so only an explicit No stops the
        ' write.
        If a = MsgBoxResult.No Then Exit Sub

        Dim Idx As String = "4"

        With l1G4
            ' Checked only after the checks above, so a filled cell is reported only once the
            ' other conditions pass.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information): Exit Sub

            .Text = "0"
            ' Each die whose Tag equals "4" adds 4; for example, Tags "4","4","2","4","" give
            ' 0+4+4+4 = 12.
            If l1.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l2.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l3.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l4.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l5.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)

            SetColor(l1G4, "4")

        End With

        ' The subtotal is rebuilt from all six cells each time, skipping empty ones, so it never
        ' depends on a previous value.
        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)


        ' Every one of the eight subtotals must already hold a number, or CInt raises an error and
        ' control goes to Err1.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Game over is checked before the sound and the turn handover, so the last write leaves
        ' the board as it is.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resets the throw counter and re-enables the throw button for the next side.
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True: OcistiSvaPolja()
        pct2.Visible = False: pct1.Visible = True
        Exit Sub
Err1:
        ' Shows the error, then repeats the normal end-of-turn steps so the move still counts.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True: OcistiSvaPolja()
        pct2.Visible = False: pct1.Visible = True
        ' Set last, after the move is recorded, so the cell always ends up holding "0" on this
        ' path.
        l1G4.Text = "0"

    End Sub
    ''' <summary>
    ''' Same flow as the l1G4 handler, for face value 3, opened only once l1G4 is filled.
    ''' </summary>
    Private Sub l1G3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1G3.Click
        Dim a As MsgBoxResult


        On Error GoTo Err1

        If Not pct2.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation): Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation): Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information): Exit Sub
        If SlNajava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information): Exit Sub
        If l1G4.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information): Exit Sub

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If a = MsgBoxResult.No Then Exit Sub

        Dim Idx As String = "3"

        With l1G3
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information): Exit Sub

            .Text = "0"
            ' For example, Tags "3","3","3","1","6" give 9.
            If l1.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l2.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l3.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l4.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)
            If l5.Tag = Idx Then .Text = CInt(.Text) + CInt(Idx)

            SetColor(l1G3, "3")

        End With

        l1ZG.Text = "0"
        If l1G1.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G1.Text)
        If l1G2.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G2.Text)
        If l1G3.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G3.Text)
        If l1G4.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G4.Text)
        If l1G5.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G5.Text)
        If l1G6.Text <> "" Then l1ZG.Text = CInt(l1ZG.Text) + CInt(l1G6.Text)


        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True: OcistiSvaPolja()
        pct2.Visible = False: pct1.Visible = True
        Exit Sub
' Any error here also uses up the move, and the cell is written as "0" at the end.
Err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 : cBacaj.Enabled = True
        Upisano = True: OcistiSvaPolja()
        pct2.Visible = False: pct1.Visible = True
        l1G3.Text = "0"

    End Sub
#End Region
End Class
