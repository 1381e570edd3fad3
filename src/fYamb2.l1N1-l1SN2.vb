' Handles clicks on two score cells of the second player's sheet in a dice game: the ones cell
' l1N1 and the twos cell l1SN2. Each handler checks turn and announcement flags, then scores the
' selected dice that show the cell's face. It rebuilds the column total (adding 30 when the column
' is full and reaches 60), then the section and grand totals. It then uses up a move, records it
' through AddPotez2, resets the roll state and hands the turn over by swapping pct2 and pct1. The
' handlers share the form-level flags Upisano, RightButton, Najava and SlNajava and the move
' counter BrPoteza. If a runtime error occurs, ErrorHandler still uses up the move, ends the turn
' and writes 0 into the cell.
Imports VB = Microsoft.VisualBasic

Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

#Region "Jedinice,Dvojke,..."
    'Klik na Jedinice
    Private Sub l1N1_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles l1N1.Click
        ' Odg keeps its default value unless the no-dice prompt runs, so the check after that
        ' prompt passes whenever at least one die is selected.
        Dim Odg As MsgBoxResult
        On Error GoTo ErrorHandler
        ' Turn gate: the handler acts only while pct2 is visible, and a finished entry hides pct2
        ' again.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", 48)
            Exit Sub
        End If
        ' Upisano allows one entry per turn and is set on both the normal path and the error path.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Exit Sub
        End If
        ' A pending RightButton flag swallows exactly this one click and is cleared, so the next
        ' click is handled normally.
        If RightButton Then
            RightButton = False
            Exit Sub
        End If
        If Najava = True And SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", 64)
            Exit Sub
        End If
        ' With no announcement, the cell can be written only when lBacanje reads "1". With an
        ' announcement, the cell's own text must be "N".
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", 64)
            Exit Sub
        End If
        If Najava = True And l1N1.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", 64)
            Exit Sub
        End If
        ' An empty Tag on all five dice means nothing is selected, and style 4 asks Yes/No before
        ' continuing.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" _
        And l5.Tag = "" Then Odg = MsgBox("Niste izabrali nijednu kockicu!" & _
        vbNewLine & "Nastaviti?", 4)
        If Odg = MsgBoxResult.No Then Exit Sub

        Dim Broj As String
        Broj = "1"
        With l1N1
            ' "N" marks an announced but still empty cell, so it is accepted like an empty cell.
            ' Any other text means the cell is already filled.
            If .Text <> "" And .Text <> "N" Then
                MsgBox("Polje je popunjeno!", 64)
                Exit Sub
            Else
                .Text = "0"
                .ForeColor = Color.Yellow
            End If
            ' Each die whose Tag equals the face adds that face. For example, Tags 1, 1, 3, empty
            ' and 1 give 3.
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
        End With

        SetColor(l1N1, "1")
        ' The column total is rebuilt from zero over all six cells, skipping empty ones.
        l1ZN.Text = "0"
        If l1N1.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N1.Text)
        If l1N2.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N2.Text)
        If l1N3.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N3.Text)
        If l1N4.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N4.Text)
        If l1N5.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N5.Text)
        If l1N6.Text <> "" Then l1ZN.Text = CInt(l1ZN.Text) + CInt(l1N6.Text)
        ' The bonus applies only when all six cells are filled and their sum is at least 60. For
        ' example, 62 becomes 92.
        If l1N1.Text <> "" And l1N2.Text <> "" And l1N3.Text <> "" _
        And l1N4.Text <> "" And l1N5.Text <> "" And l1N6.Text <> "" _
        AndAlso CInt(l1ZN.Text) >= 60 Then l1ZN.Text = CInt(l1ZN.Text) + 30

        ' The first-section total adds the eight column totals.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) _
                    + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + _
                    CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        ' The second-section value needs max, min and ones all filled. It is (max − min) × ones,
        ' or 0 if min ≥ max or ones is 0. For example, max 28, min 8 and ones 3 give 60, which
        ' becomes 90.
        If l1NMax.Text <> "" And l1NMin.Text <> "" And l1N1.Text <> "" Then
            If CInt(l1NMin.Text) >= CInt(l1NMax.Text) Then
                l1Z2N.Text = "0"
            Else
                If l1N1.Text = "0" Then
                    l1Z2N.Text = "0"
                Else
                    l1Z2N.Text = (CInt(l1NMax.Text) - CInt(l1NMin.Text)) * _
                                        CInt(l1N1.Text)
                    If CInt(l1Z2N.Text) >= 60 Then
                        l1Z2N.Text = CInt(l1Z2N.Text) + 30
                    End If
                End If
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) _
                    + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + _
                    CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)

        ' The grand total adds the three section totals.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' When the last move is used up, GameOver2 receives both grand totals and both names, and
        ' the turn handover is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' The ones cell also passes its second-section cell and value, because a change here can
        ' alter that section.
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, True, False, l1Z2N, _
                  l1Zbir2, l1Z2N.Text, True)
        ' These lines reset the roll count, re-enable rolling, clear the announcement, clear the
        ' selections and give the turn to the other player.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' Any runtime error still uses up the move and passes the turn, then forces the cell to a yellow
' 0.
ErrorHandler:
        MsgBox(Err.Description, 16)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZN, l1Zbir1, l1ZBIR, True, False, l1Z2N, _
                  l1Zbir2, l1Z2N.Text, True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1N1.Text = "0"
        l1N1.ForeColor = Color.Yellow
    End Sub
#End Region

#Region "N2"
    Private Sub l1SN2_Click(ByVal sender As Object, ByVal e As System.EventArgs) _
    Handles l1SN2.Click
        Dim Odg As MsgBoxResult
        On Error GoTo ErrorHandler
        ' The checks run in the same order as in the ones handler, so the turn gate comes before
        ' any state is cleared.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", 48)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Exit Sub
        End If
        If RightButton Then
            RightButton = False
            Exit Sub
        End If
        If Najava = True And SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", 64)
            Exit Sub
        End If
        ' This cell is gated by SlNajava rather than Najava. Without it, the cell can be written
        ' only when lBacanje is "1".
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", 64)
            Exit Sub
        End If
        ' Unlike the ones cell, no "N" placeholder is accepted here, so any text blocks the entry.
        If l1SN2.Text <> "" Then
            MsgBox("Polje je popunjeno!", 64)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" _
        And l5.Tag = "" Then Odg = MsgBox("Niste izabrali nijednu kockicu!" _
        & vbNewLine & "Nastaviti?", 4)
        If Odg = MsgBoxResult.No Then Exit Sub

        Dim Broj As String
        Broj = "2"
        With l1SN2
            .Text = "0"
            If l1.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l2.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l3.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l4.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
            If l5.Tag = Broj Then .Text = CInt(.Text) + CInt(Broj)
        End With

        SetColor(l1SN2, "2")
        l1ZSN.Text = "0"
        If l1SN1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN1.Text)
        If l1SN2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN2.Text)
        If l1SN3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN3.Text)
        If l1SN4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN4.Text)
        If l1SN5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN5.Text)
        If l1SN6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1SN6.Text)
        ' The column bonus follows the same rule: all six filled and a sum of at least 60 adds 30.
        If l1SN1.Text <> "" And l1SN2.Text <> "" And l1SN3.Text <> "" _
        And l1SN4.Text <> "" And l1SN5.Text <> "" And l1SN6.Text <> "" _
        AndAlso CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30

        ' Only the first section and the grand total are recomputed, because this cell feeds no
        ' second-section value.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) _
                    + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + _
                    CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Nothing and "0" are passed for the second-section arguments, since this cell has no such
        ' link.
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, _
                  Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Ending this entry hides SN1 and clears SlNajava instead of Najava.
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
ErrorHandler:
        MsgBox(Err.Description, 16)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), _
            lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, _
                  Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' The error path writes 0 into the cell and leaves its color as it was.
        l1SN2.Text = "0"
    End Sub
#End Region

End Class
