' Handles a click on the l1DR1 cell. It first checks that pct2 marks the side to move, that
' nothing was written this turn, that no field is announced, and that this cell is the dirigovano
' one showing "D". It then writes how many selected die labels show 1 and recomputes the dependent
' totals in order: the column sum l1ZSN, then l1Zbir1, then the difference score l1Z2SN, then
' l1Zbir2, then l1ZBIR. Finally it counts down BrPoteza and either ends the game or records the
' move with AddPotez4, clears the dice and shared flags, and hands the turn over. A runtime error
' runs the same turn-ending steps and leaves the cell at 0.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1DR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DR1.Click
        ' Errors anywhere below jump to Err_Renamed_Click, which still finishes the turn.
        On Error GoTo Err_Renamed_Click
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A cell can be filled only while some field is dirigovano, and only if it is this one,
        ' which shows "D" while it waits.
        If Dirigovano = False Then
            MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Dirigovano And l1DR1.Text <> "D" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim v As MsgBoxResult
        ' v keeps its default when any die is tagged, so only an explicit No to the
        ' empty-selection prompt stops the write. With no dice tagged, the cell becomes 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            v = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If v = MsgBoxResult.No Then Exit Sub
        Dim Vr As String = "1"
        ' Each die label whose Tag equals "1" adds 1, so the text ends as the count of ones. For
        ' example, tags "1","1","3","","5" give 2.
        With l1DR1
            .Text = "0"
            If l1.Tag = CStr(Vr) Then .Text = CType(.Text, Integer) + CType(Vr, Integer)
            If l2.Tag = CStr(Vr) Then .Text = CType(.Text, Integer) + CType(Vr, Integer)
            If l3.Tag = CStr(Vr) Then .Text = CType(.Text, Integer) + CType(Vr, Integer)
            If l4.Tag = CStr(Vr) Then .Text = CType(.Text, Integer) + CType(Vr, Integer)
            If l5.Tag = CStr(Vr) Then .Text = CType(.Text, Integer) + CType(Vr, Integer)
        End With
        ' The column sum is rebuilt from scratch and skips empty cells. Once all six cells are
        ' filled, a sum of 60 or more gets 30 added, so 3+8+12+16+20+24 = 83 becomes 113.
        l1ZSN.Text = "0"
        If l1DR1.Text <> "" Then l1ZSN.Text = (CType(l1ZSN.Text, Integer) + CType(l1DR1.Text, Integer))
        If l1DR2.Text <> "" Then l1ZSN.Text = (CType(l1ZSN.Text, Integer) + CType(l1DR2.Text, Integer))
        If l1DR3.Text <> "" Then l1ZSN.Text = (CType(l1ZSN.Text, Integer) + CType(l1DR3.Text, Integer))
        If l1DR4.Text <> "" Then l1ZSN.Text = (CType(l1ZSN.Text, Integer) + CType(l1DR4.Text, Integer))
        If l1DR5.Text <> "" Then l1ZSN.Text = (CType(l1ZSN.Text, Integer) + CType(l1DR5.Text, Integer))
        If l1DR6.Text <> "" Then l1ZSN.Text = (CType(l1ZSN.Text, Integer) + CType(l1DR6.Text, Integer))
        If (l1DR1.Text <> "") And (l1DR2.Text <> "") And (l1DR3.Text <> "") And (l1DR4.Text <> "") And (l1DR5.Text <> "") And (l1DR6.Text <> "") Then
            If CType(l1ZSN.Text, Integer) >= 60 Then
                l1ZSN.Text = (CType(l1ZSN.Text, Integer) + 30)
            End If
        End If
        ' All eight totals must hold numbers. An empty or non-numeric one raises a conversion
        ' error, and control moves to the handler.
        l1Zbir1.Text = (CType(l1ZD.Text, Integer) + CType(l1ZS.Text, Integer) + CType(l1ZGD.Text, Integer) + CType(l1ZDG.Text, Integer) + CType(l1ZG.Text, Integer) + CType(l1ZR.Text, Integer) + CType(l1ZSN.Text, Integer) + CType(l1ZN.Text, Integer))
        ' This score uses the Max and Min cells and the ones count. Min not below Max, or no ones,
        ' gives 0. Otherwise, for example, (28-8)*3 = 60, which reaches 60 and becomes 90.
        If (l1DRMax.Text <> "") And (l1DRMin.Text <> "") And (l1DR1.Text <> "") Then
            If (CType(l1DRMin.Text, Integer) >= CType(l1DRMax.Text, Integer)) Then
                l1Z2SN.Text = "0"
            Else
                If l1DR1.Text = "0" Then
                    l1Z2SN.Text = "0"
                Else
                    l1Z2SN.Text = (CType(l1DRMax.Text, Integer) - CType(l1DRMin.Text, Integer)) * CType(l1DR1.Text, Integer)
                    If CType(l1Z2SN.Text, Integer) >= 60 Then
                        l1Z2SN.Text = (CType(l1Z2SN.Text, Integer) + 30)
                    End If
                End If
            End If
        End If
        l1Zbir2.Text = (CType(l1Z2D.Text, Integer) + CType(l1Z2S.Text, Integer) + CType(l1Z2GD.Text, Integer) + CType(l1Z2DG.Text, Integer) + CType(l1Z2g.Text, Integer) + CType(l1Z2R.Text, Integer) + CType(l1Z2SN.Text, Integer) + CType(l1Z2N.Text, Integer))
        ' The grand total adds the three block totals, and l1Zbir3 is left unchanged here.
        l1ZBIR.Text = (CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer))
        ' BrPoteza counts the remaining moves. At zero, GameOver4 receives both totals and player
        ' names, and the reset below is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The move is recorded before the shared state below is cleared.
        AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, True, False, l1Z2SN, l1Zbir2, l1Z2SN.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Clearing these flags and the die labels returns the board to the start of a turn for the
        ' side shown by pct1.
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DR1.ForeColor = Color.Yellow
        SetColor(l1DR1, "1")
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        ' With two moves left, if CheckDirigovana reports another dirigovano field, the turn goes
        ' back to pct2 so that field can be filled.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
Err_Renamed_Click:
        ' The handler shows the error and then repeats the normal end-of-turn steps, except
        ' SetColor.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, True, False, l1Z2SN, l1Zbir2, l1Z2SN.Text, True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"
        l1DR1.ForeColor = Color.Yellow
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"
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
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' This runs after all the other steps, so the cell ends holding 0.
        l1DR1.Text = "0"
    End Sub

End Class
