' Scores the two ones and twos cells of the S column on a two-player yamb board, one handler per
' cell. A click first checks several guards: it must be this player's turn, no entry made yet this
' turn, no announced or directed field in force. It then asks for confirmation if no dice are
' selected. The selected dice values come from the Tag of l1 to l5. The handler writes the cell,
' recomputes the S column total, the overall sums and the grand total, and uses up one move. It
' then hands the turn to the other player and clears the dice, or calls GameOver4 when the last
' move is spent.
Imports System
Imports System.Drawing
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes the ones cell of column S. It also refreshes lZ2S, the product cell, because that
    ''' cell depends on the ones value.
    ''' </summary>
    Private Sub lS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS1.Click
        'ONERROR VEOMA VAZAN ZBOG NADOGRADNJI AKO DODJE DO GRESKE DA SE SNADJE
        On Error GoTo Errs
        ' pct1 is shown only while this player is on turn. Every later step, including the
        ' hand-off at the end, assumes that is true.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano, Najava and Dirigovano are shared form state. Any one of them blocks a free
        ' write into this cell.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim odgovor As MsgBoxResult
        ' The prompt appears only when all five dice tags are empty. If it is skipped, odgovor
        ' keeps its default value, which is not No, so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = DialogResult.No Then Exit Sub

        Dim broj As String = "1"

        With lS1
            ' A non-empty Text means the cell is already filled. Later handlers rely on this
            ' check, so an empty Text must mean unplayed.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                'pazi ova dva reda 'odmah' iza znaka MsgBox("Polje je popunjeno!",... 
                .Text = "0"

                ' String plus Integer adds numerically here. For example, tags "1","3","1","","1"
                ' give 0+1+1+1 = 3, stored back as text.
                If l1.Tag = broj Then .Text += CInt(broj)
                If l2.Tag = broj Then .Text += CInt(broj)
                If l3.Tag = broj Then .Text += CInt(broj)
                If l4.Tag = broj Then .Text += CInt(broj)
                If l5.Tag = broj Then .Text += CInt(broj)

                SetColor(lS1, "1")

            End If
        End With

        ' The S total is rebuilt from scratch, and empty cells count as nothing. With a 90 bonus
        ' already applied, rebuilding avoids adding the bonus twice.
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text += CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text += CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text += CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text += CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text += CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text += CInt(lS6.Text)

        ' The 30 bonus applies only when all six cells are filled and their sum is at least 60.
        ' For example, 64 becomes 94, but 64 with one cell empty stays 64.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        End If

        ' The first sum adds the eight column totals. Each must hold numeric text, or CInt fails
        ' and control jumps to Errs.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        'ovakav postupak resava i nizove ispod 30 - prva provera, dok je druga ako se pritisne na polje a da nije upisan nijedan broj nista se nece izracunati jer ne moze sa 0 da se mnozi
        If lSMax.Text <> "" And lSMin.Text <> "" And lS1.Text <> "" Then
            ' lZ2S is (max − min) × ones, computed only once lSMax, lSMin and lS1 are all filled.
            ' It is forced to 0 when min ≥ max or ones is 0. For example, max 28, min 8, ones 3
            ' gives 60, and 60 ≥ 60 adds 30 for 90.
            If CInt(lSMin.Text) >= CInt(lSMax.Text) Then
                lZ2S.Text = "0"
            ElseIf lS1.Text = "0" Then
                lZ2S.Text = "0"
            Else
                lZ2S.Text = (CInt(lSMax.Text) - CInt(lSMin.Text)) * CInt(lS1.Text)
                If CInt(lZ2S.Text) >= 60 Then lZ2S.Text = CInt(lZ2S.Text) + 30
            End If
        End If


        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        ' The grand total adds the three sums, including lZbir3, which this handler does not
        ' recompute.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' Each write uses up one move. When the count reaches zero, GameOver4 gets both players'
        ' totals and the handler returns before the turn reset.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' AddPotez4 receives the changed total cells and the new lZ2S value. The lS2 handler
        ' passes Nothing and "0" for these instead.
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, True, False, lZ2S, lZbir2, lZ2S.Text, True)

        ' The roll counters are reset and both throw buttons are enabled again, ready for the next
        ' player's turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' The turn passes by swapping the two indicators. The pct1 check at the top then stops
        ' this player until the indicator swaps back.
        pct1.Visible = False
        pct2.Visible = True

        ' The dice values, tags and images are cleared. The next player therefore starts with no
        ' selection, and the empty-tags prompt applies to them.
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
        Exit Sub


' An error at any point still uses up the move and passes the turn, repeating the normal tail.
Errs:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, True, False, lZ2S, lZbir2, lZ2S.Text, True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True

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
        ' After the reset, the cell is set to "0". The filled check at the top then rejects
        ' another click on it, though the totals keep whatever they held before the error.
        lS1.Text = "0"
    End Sub

    ''' <summary>
    ''' Writes the twos cell. It follows the same path as lS1_Click but leaves lZ2S and lZbir2
    ''' untouched, because only the ones cell feeds the product row.
    ''' </summary>
    Private Sub lS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS2.Click
        'ONERROR VEOMA VAZAN ZBOG NADOGRADNJI AKO DODJE DO GRESKE DA SE SNADJE
        On Error GoTo Errs
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim odgovor As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If odgovor = DialogResult.No Then Exit Sub

        Dim broj As String = "2"

        With lS2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                'pazi ova dva reda 'odmah' iza znaka MsgBox("Polje je popunjeno!",... 
                .Text = "0"

                ' Each die tagged "2" adds 2. For example, three such dice give 6.
                If l1.Tag = broj Then .Text += CInt(broj)
                If l2.Tag = broj Then .Text += CInt(broj)
                If l3.Tag = broj Then .Text += CInt(broj)
                If l4.Tag = broj Then .Text += CInt(broj)
                If l5.Tag = broj Then .Text += CInt(broj)

                SetColor(lS2, "2")

            End If
        End With

        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text += CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text += CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text += CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text += CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text += CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text += CInt(lS6.Text)

        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt(lZS.Text) >= 60 Then lZS.Text = CInt(lZS.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        ' lZbir2 is reused as it stands, since writing a twos value cannot change it.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' No product cell changed, so Nothing and "0" are passed where lS1_Click passes lZ2S,
        ' lZbir2 and its value.
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True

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
        Exit Sub

' Same recovery as in lS1_Click: the move is spent, the turn passes, and the twos cell ends as
' "0".
Errs:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        pct1.Visible = False
        pct2.Visible = True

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
        lS2.Text = "0"
    End Sub

End Class
