' Scores two cells of the grid that is played while pct2 is visible: l1N2 sums the dice tagged "2"
' and l1N3 sums the dice tagged "3". Each handler first checks the form-wide flags Upisano,
' RightButton, Dirigovano and Najava and the throw counter. It then fills the cell, recomputes the
' l1ZN column total and the grand totals, and marks the cell with "D". Next it decrements BrPoteza
' and passes the turn to pct1, unless BrPoteza reaches zero, in which case GameOver4 ends the
' game. A runtime error still closes the turn, with the cell forced to "0".
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Left button 2"
    ''' <summary>
    ''' The guards run in a fixed order and only the Else branch writes anything. A Dirigovano or
    ''' announcement mismatch just shows a message and falls through to Exit Sub.
    ''' </summary>
    Private Sub l1N2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N2.Click
        On Error GoTo Err_Handler
        ' Not binds looser than =, so this reads Not (pct2.Visible = True). A click while pct1
        ' holds the turn is rejected.
        If Not pct2.Visible = True Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ElseIf Najava = False And Not lBacanje.Text = "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ElseIf Najava = True And Not lNajava.Text = "2" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Else
            Dim result As MsgBoxResult
            ' result stays at its default, which is not MsgBoxResult.No, when any die is selected.
            ' Only an explicit No on the prompt aborts the entry.
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then result = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.No Then Exit Sub
            ' The cell's value is this face times the number of selected dice showing it. Tags
            ' "2","2","5","2","" give 0+2+2+2 = 6.
            Dim BrojKockica As String = "2"
            With l1N2
                ' An already filled cell is refused before any total or turn state changes.
                If Not l1N2.Text = "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                Else
                    l1N2.Text = "0"
                    If l1.Tag = BrojKockica Then l1N2.Text = CInt(l1N2.Text) + CInt(BrojKockica)
                    If l2.Tag = BrojKockica Then l1N2.Text = CInt(l1N2.Text) + CInt(BrojKockica)
                    If l3.Tag = BrojKockica Then l1N2.Text = CInt(l1N2.Text) + CInt(BrojKockica)
                    If l4.Tag = BrojKockica Then l1N2.Text = CInt(l1N2.Text) + CInt(BrojKockica)
                    If l5.Tag = BrojKockica Then l1N2.Text = CInt(l1N2.Text) + CInt(BrojKockica)
                    SetColor(l1N2, "2")
                End If
            End With

            ' The column total is rebuilt from scratch each time. Empty cells are skipped, so a
            ' partial column still sums.
            l1ZN.Text = "0"
            If Not l1N1.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
            If Not l1N2.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
            If Not l1N3.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
            If Not l1N4.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
            If Not l1N5.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
            If Not l1N6.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)
            ' The +30 bonus applies only once all six cells are filled. Cells 1–6 summing to 62
            ' give l1ZN 92, while 59 stays 59.
            If Not l1N1.Text = "" And Not l1N2.Text = "" And Not l1N3.Text = "" And Not l1N4.Text = "" And Not l1N5.Text = "" And Not l1N6.Text = "" Then
                If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30
            End If

            ' l1Zbir1 adds the eight column totals of this block. l1ZBIR then adds the three block
            ' sums, so every label read here must already hold a number or CInt raises and control
            ' jumps to Err_Handler.
            l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

            ' The "D" marker, Dirigovano and lDirigovana record which cell was just used. The next
            ' guard pass and CheckDirigovana read this state.
            lDR2.Text = "D"
            Dirigovano = True
            lDirigovana.Text = "2"
            lDR2.ForeColor = Color.Red
            FlashControl(Nothing)
            sndPlay("dirig.wav")
            ' BrPoteza counts remaining moves. It is decremented before the game-over test, so the
            ' move that brings it to 0 ends the game without the reset below.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If
            ' The move is logged with the updated column and total labels before the board is
            ' cleared.
            AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Najava = False
            lNajava.Text = "Nema"
            ' Upisano blocks a second entry in this turn until other code clears it.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            ' The turn passes to the other player by swapping the two indicator pictures that the
            ' first guard checks.
            pct2.Visible = False
            pct1.Visible = True
            ' Dice text, tags and images are cleared so the next player starts with no selection
            ' and lBacanje at "0".
            lBacanje.Tag = ""
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            ' With two moves left, CheckDirigovana can hand the turn straight back to this player,
            ' who then has one more announced cell to fill.
            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End If
        Exit Sub
' Any runtime error, for example CInt on a non-numeric label, lands here. The turn is closed just
' as on success, but the totals are not recomputed.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        lDR2.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "2"
        lDR2.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' The failed cell is written as "0" so it counts as filled and cannot be chosen again.
        l1N2.Text = "0"
        ' The same two-moves-left check as on success can return the turn to this player even
        ' after an error.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
        Exit Sub
    End Sub
#End Region

#Region "Left button 3"
    ''' <summary>
    ''' Same flow as l1N2_Click, but for face 3, lNajava "3", lDR3 and lDirigovana "3".
    ''' </summary>
    Private Sub l1N3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1N3.Click
        On Error GoTo Err_Handler
        If Not pct2.Visible = True Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        ElseIf Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ElseIf Najava = False And Not lBacanje.Text = "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        ElseIf Najava = True And Not lNajava.Text = "3" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Else
            Dim result As MsgBoxResult
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then result = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
            If result = MsgBoxResult.No Then Exit Sub
            ' Tags "3","3","3","1","" give 9; with no matching die the cell scores 0.
            Dim BrojKockica As String = "3"
            With l1N3
                If Not l1N3.Text = "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                    Exit Sub
                Else
                    l1N3.Text = "0"
                    If l1.Tag = BrojKockica Then l1N3.Text = CInt(l1N3.Text) + CInt(BrojKockica)
                    If l2.Tag = BrojKockica Then l1N3.Text = CInt(l1N3.Text) + CInt(BrojKockica)
                    If l3.Tag = BrojKockica Then l1N3.Text = CInt(l1N3.Text) + CInt(BrojKockica)
                    If l4.Tag = BrojKockica Then l1N3.Text = CInt(l1N3.Text) + CInt(BrojKockica)
                    If l5.Tag = BrojKockica Then l1N3.Text = CInt(l1N3.Text) + CInt(BrojKockica)
                    SetColor(l1N3, "3")
                End If
            End With

            l1ZN.Text = "0"
            If Not l1N1.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
            If Not l1N2.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
            If Not l1N3.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
            If Not l1N4.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
            If Not l1N5.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
            If Not l1N6.Text = "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)
            ' Each handler repeats this bonus rule, so a change to it must be made in both.
            If Not l1N1.Text = "" And Not l1N2.Text = "" And Not l1N3.Text = "" And Not l1N4.Text = "" And Not l1N5.Text = "" And Not l1N6.Text = "" Then
                If CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30
            End If

            l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
            l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

            ' This sets the same Dirigovano state that the Dirigovano guard at the start of both
            ' handlers checks.
            lDR3.Text = "D"
            Dirigovano = True
            lDirigovana.Text = "3"
            lDR3.ForeColor = Color.Red
            FlashControl(Nothing)
            sndPlay("dirig.wav")
            ' If BrPoteza is 1 on entry, this move ends the game and skips the turn hand-over.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If
            AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Najava = False
            lNajava.Text = "Nema"
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct2.Visible = False
            pct1.Visible = True
            lBacanje.Tag = ""
            l1.Text = ""
            l1.Tag = ""
            l2.Text = ""
            l2.Tag = ""
            l3.Text = ""
            l3.Tag = ""
            l4.Text = ""
            l4.Tag = ""
            l5.Text = ""
            l5.Tag = ""
            lBacanje.Text = "0"
            lNajava.Text = "Nema"
            cIzaberi.Enabled = False
            cIzaberi2.Enabled = False
            l1.Image = Nothing
            l2.Image = Nothing
            l3.Image = Nothing
            l4.Image = Nothing
            l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() = True Then
                    pct1.Visible = False
                    pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End If
        Exit Sub
' As in the l1N2 handler, the error path repeats the whole end-of-turn sequence, so changes to
' that sequence must be made in both paths of both handlers.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        lDR3.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "3"
        lDR3.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        AddPotez4(Me, sender, l1ZN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        l1.Text = ""
        l1.Tag = ""
        l2.Text = ""
        l2.Tag = ""
        l3.Text = ""
        l3.Tag = ""
        l4.Text = ""
        l4.Tag = ""
        l5.Text = ""
        l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' The cell becomes "0" after the reset, and totals keep whatever values they held before
        ' the error.
        l1N3.Text = "0"
        ' With two moves left, the turn can still return to this player after an error.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
        Exit Sub
    End Sub
#End Region

End Class
