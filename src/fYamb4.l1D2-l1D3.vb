' Scores the current dice into the second and third cells of the D column on the l1 score sheet,
' and then hands the turn back. Each handler first checks the turn and the state flags, then adds
' up the dice, rebuilds the column and sheet totals, and resets the dice for the other player. The
' handlers share form-level state. pct1/pct2 visibility marks whose turn it is, and Upisano blocks
' a second entry in one turn. Najava and Dirigovano block this column while such a field is
' pending, and BrPoteza counts down the entries left before GameOver4 ends the game. Dice values
' are read from the Tag of l1 to l5, and any runtime error jumps to GreskaNE, which repeats the
' end-of-turn reset.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores twos: each die whose Tag is "2" adds 2 to the cell.
    ''' </summary>
    Private Sub l1D2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D2.Click
        ' Any runtime error below, including a failed CInt on an empty or non-numeric total, jumps
        ' to GreskaNE.
        On Error GoTo GreskaNE
        Dim k As Microsoft.VisualBasic.MsgBoxResult

        'Ako su u pitanju dva posebna racunara
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The column fills from the top down, so l1D2 is accepted only after l1D1 holds a value.
        If l1D1.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            k = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' k keeps its default value when at least one die is selected, so this exits only when the
        ' player answered No.
        If k = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim iznos As String = "2"
        With l1D2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' The cell starts at "0", so no matching die records a valid zero. Example: Tags
                ' "2","5","2","2","1" give 0+2+2+2 = 6. CInt turns the Text into a number and the
                ' assignment turns it back into a string.
                .Text = "0"
                If l1.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l2.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l3.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l4.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l5.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                SetColor(l1D2, "2")
            End If
        End With

        ' The column total is rebuilt from all six cells, skipping empty ones, so it stays correct
        ' in any fill state.
        l1ZD.Text = "0"
        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)

        ' Every one of the eight column totals must hold a number, because an empty one makes CInt
        ' throw and sends control to GreskaNE.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Each entry uses one move. On the last one, GameOver4 gets both sheets' totals and the
        ' handler exits before any turn reset.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            ' Only reached while moves remain, so the last entry plays no sound and records no
            ' move.
            AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Upisano stays set until other code clears it, which is what makes the check near the top
        ' refuse a second entry this turn.
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        ' Swapping the markers passes the turn, so this sheet's handlers now refuse clicks.
        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = ""

        ' Tags are cleared as well as Text because scoring reads Tags, and leftover ones would be
        ' counted in the next entry.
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

        ' With two moves left and CheckDirigovana true, the swap is undone so the same player gets
        ' another turn.
        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If

        Exit Sub
' An error still ends the turn. The move is counted, the same reset runs, and the game does not
' stall half-way through a turn.
GreskaNE:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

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

        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If

        ' Reached only when moves remain. It forces the cell to "0" so it counts as filled and
        ' l1D3 becomes available. The totals computed before the error are left as they were.
        l1D2.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1D2_Click, scoring threes into l1D3.
    ''' </summary>
    Private Sub l1D3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D3.Click
        On Error GoTo GreskaNE
        Dim k As Microsoft.VisualBasic.MsgBoxResult

        'Ako su u pitanju dva posebna racunara
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' l1D3 is accepted only once l1D2 holds a value, which keeps the top-down order.
        If l1D2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            k = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If k = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim iznos As String = "3"
        With l1D3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                ' Example: Tags "3","3","6","3","1" give 0+3+3+3 = 9, and no die showing three
                ' records "0".
                .Text = "0"
                If l1.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l2.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l3.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l4.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                If l5.Tag = iznos Then .Text = CInt(.Text) + CInt(iznos)
                SetColor(l1D3, "3")
            End If
        End With

        ' The column total includes the new l1D3 value just written, because it is recomputed
        ' after the cell is set.
        l1ZD.Text = "0"
        If l1D1.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        If l1D2.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        If l1D3.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        If l1D4.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        If l1D5.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        If l1D6.Text <> "" Then l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' When this reaches zero, GameOver4 runs and nothing below executes.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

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

        ' The same extra turn rule applies, with two moves left and a pending field from
        ' CheckDirigovana.
        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If

        Exit Sub
' Runs the same end-of-turn steps as the normal path after showing the error text.
GreskaNE:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        End If

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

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

        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If

        ' Forces the cell to "0" so it counts as filled and the column order can continue with
        ' l1D4.
        l1D3.Text = "0"
    End Sub
End Class
