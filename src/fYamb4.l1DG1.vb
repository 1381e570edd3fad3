' Scores the dice showing one into the second player's cell in the DG column, then rebuilds that
' column's totals and the player's grand total. It counts down the remaining moves and hands the
' turn to the first player. Before scoring, form-wide flags (Upisano, Najava, Dirigovano) and
' pct2's visibility decide whether the click is allowed. If a runtime error occurs, the same
' end-of-move steps still run, so the turn advances.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1DG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG1.Click
        On Error GoTo err1
        ' A click is accepted only while pct2 is visible. The guards below also reject a second
        ' entry in the same turn and any click while an announced or directed field is pending.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano = True Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        Dim ans As MsgBoxResult
        ' ans keeps its default value unless all five dice Tags are empty, so only that case can
        ' be cancelled with No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ans = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ans = MsgBoxResult.No Then Exit Sub
        ' Each die whose Tag equals Value adds one to the cell. For example, Tags 1,1,3,1,5 give
        ' 3.
        Dim Value As String = "1"
        With l1DG1
            If .Text = "" Then
                .Text = "0"
                If l1.Tag = Value Then .Text = CInt(.Text) + CInt(Value)
                If l2.Tag = Value Then .Text = CInt(.Text) + CInt(Value)
                If l3.Tag = Value Then .Text = CInt(.Text) + CInt(Value)
                If l4.Tag = Value Then .Text = CInt(.Text) + CInt(Value)
                If l5.Tag = Value Then .Text = CInt(.Text) + CInt(Value)
                SetColor(l1DG1, "1")
            Else
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End With
        'nakon upisa
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        If l1DG1.Text <> "" And l1DG2.Text <> "" And l1DG3.Text <> "" And l1DG4.Text <> "" And l1DG5.Text <> "" And l1DG6.Text <> "" Then
            ' The bonus applies only once all six cells are filled. For example, cells summing to
            ' 62 become 92.
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        'ZBIR KOJI DIRIGUJE
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        'ZBIRKOJI NE DIRIGUJE
        If l1DGMax.Text <> "" And l1DGMin.Text <> "" And l1DG1.Text <> "" Then
            ' The second total is (Max − Min) × ones score, or 0 when Min ≥ Max or no ones were
            ' scored. For example, Max 28, Min 8 and ones 3 give 60, which becomes 90 with the
            ' bonus.
            If CInt(l1DGMin.Text) >= CInt(l1DGMax.Text) Then l1Z2DG.Text = "0" : GoTo gotoSum4
            If l1DG1.Text = "0" Then l1Z2DG.Text = "0" : GoTo gotoSum4
            l1Z2DG.Text = (CInt(l1DGMax.Text) - CInt(l1DGMin.Text)) * CInt(l1DG1.Text)
            If CInt(l1Z2DG.Text) >= 60 Then l1Z2DG.Text = CInt(l1Z2DG.Text) + 30
        End If
gotoSum4:
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        ' At zero remaining moves the game ends with both totals and player names, and the board
        ' is not reset.
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, True, False, l1Z2DG, l1Zbir2, l1Z2DG.Text, True)

        ' Resets the throw counters, re-enables throwing and clears the dice before passing the
        ' turn to pct1.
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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        'Provera da li je moguće najaviti ponovo
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
            Exit Sub
        End If
        Exit Sub
' After showing the error, the same end-of-move bookkeeping runs, so the move still counts.
err1:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, True, False, l1Z2DG, l1Zbir2, l1Z2DG.Text, True)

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
        l1.Text = "" : l1.Tag = ""
        l2.Text = "" : l2.Tag = ""
        l3.Text = "" : l3.Tag = ""
        l4.Text = "" : l4.Tag = ""
        l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False

        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing

        'Provera da li je moguće najaviti ponovo
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' This runs after the totals and AddPotez4, so the values already recorded do not include
        ' this 0.
        l1DG1.Text = "0" 'reset value
    End Sub

End Class
