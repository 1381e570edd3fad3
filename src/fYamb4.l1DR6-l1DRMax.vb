' Handles clicks on two cells of the score column whose total l1ZBIR is paired with lPlayer2, in a
' dice game. Each click checks that it is this player's turn (pct2 visible) and that the cell is
' the one marked "D" for the current Dirigovano round. It then scores the dice values held in the
' Tag of l1 to l5, recomputes that section's subtotal and the grand total l1ZBIR, and records the
' move through mPonistiUpis.AddPotez4. Both handlers share form state (Upisano, Najava,
' Dirigovano, BrPoteza) and finish by clearing the dice and handing the turn to the other player
' through pct1/pct2. Each On Error handler repeats that bookkeeping, so a failed score still uses
' up the move and leaves "0" in the cell.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1DR6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DR6.Click

        ' Any runtime error below, such as CInt on text that is not a number, jumps to err rather
        ' than leaving the turn half done.
        On Error GoTo err
        If Me.pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation) : Exit Sub


        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information) : Exit Sub

        ' Only the cell whose text was set to "D" for this round may be filled, so a click on any
        ' other cell in the column is refused.
        If Dirigovano = True And l1DR6.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        Dim rez As MsgBoxResult

        ' rez is only set when no die is selected; otherwise it keeps its default, which is not
        ' MsgBoxResult.No, so the check below lets scoring go ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            rez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)

        End If

        If rez = MsgBoxResult.No Then Exit Sub

        With l1DR6
            Dim vUporedi As String
            vUporedi = "6"
            ' Adds 6 for each die whose Tag is "6". For Tags 6, 6, 3, 6, 1 the cell becomes 18,
            ' and with no sixes it stays 0.
            .Text = "0"
            If l1.Tag = vUporedi Then .Text = CInt(.Text) + CInt(vUporedi)
            If l2.Tag = vUporedi Then .Text = CInt(.Text) + CInt(vUporedi)
            If l3.Tag = vUporedi Then .Text = CInt(.Text) + CInt(vUporedi)
            If l4.Tag = vUporedi Then .Text = CInt(.Text) + CInt(vUporedi)
            If l5.Tag = vUporedi Then .Text = CInt(.Text) + CInt(vUporedi)
        End With

        ' Rebuilds the section sum from scratch out of every filled cell, so the new value of this
        ' cell is counted once; cells that are still empty are skipped.
        l1ZSN.Text = "0"
        If l1DR1.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR1.Text)
        If l1DR2.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR2.Text)
        If l1DR3.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR3.Text)
        If l1DR4.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR4.Text)
        If l1DR5.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR5.Text)
        If l1DR6.Text <> "" Then l1ZSN.Text = CInt(l1ZSN.Text) + CInt(l1DR6.Text)

        ' The 30 bonus is added only when all six cells are filled and their sum is at least 60: a
        ' sum of 62 becomes 92, while 59 stays 59.
        If l1DR1.Text <> "" And l1DR2.Text <> "" And l1DR3.Text <> "" And l1DR4.Text <> "" And l1DR5.Text <> "" And _
            l1DR6.Text <> "" Then If CInt(l1ZSN.Text) >= 60 Then l1ZSN.Text = CInt(l1ZSN.Text) + 30

        ' Column subtotal built from the eight section sums; the grand total below then adds the
        ' three column subtotals.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        ' BrPoteza counts the moves that remain. At zero, GameOver4 receives both totals and
        ' names, and the reset below is skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' Records the move for undo, passing the clicked cell and the three labels this handler
        ' changed.
        mPonistiUpis.AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)


        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False

        lDirigovana.Text = "Nema"

        l1DR6.ForeColor = Color.Yellow
        ' Visual marking runs only on the success path; the err branch below sets the fore colour
        ' but does not call SetColor.
        SetColor(l1DR6, "6")

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        ' Hands the turn over. The guard at the top refuses further clicks here until pct2 is
        ' visible again.
        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"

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

        ' When exactly two moves remain and CheckDirigovana returns True, the turn switch above is
        ' undone, so this player moves again.
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' Reached after any runtime error in the steps above. The move is still counted, logged and handed
' over as on success.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZSN, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False

        lDirigovana.Text = "Nema"

        l1DR6.ForeColor = Color.Yellow

        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"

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

        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Runs last, after the undo record and the turn handoff, so the logged move does not see
        ' this "0". When BrPoteza reaches 0, the Exit Sub above leaves the cell's text unchanged.
        l1DR6.Text = "0"


    End Sub

    Private Sub l1DRMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DRMax.Click

        On Error GoTo err

        If Me.pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub

        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation) : Exit Sub

        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information) : Exit Sub

        If Dirigovano = True And l1DRMax.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub

        ' Uses Or, unlike the six cell, so all five dice must be selected; there is no option to
        ' go on with fewer.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)

            Exit Sub
        End If

        ' Sum of all five dice. For Tags 6, 6, 5, 5, 4 the cell becomes 26.
        l1DRMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)

        ' The section value is computed only once Max, Min and the first cell (l1DR1) are all
        ' filled; until then l1Z2SN keeps its previous text.
        If l1DRMax.Text <> "" And l1DRMin.Text <> "" And l1DR1.Text <> "" Then

            ' A Min that is not below Max scores 0, for example Min 27 against Max 26.
            If CInt(l1DRMin.Text) >= CInt(l1DRMax.Text) Then

                l1Z2SN.Text = "0"

            Else

                ' A first cell of 0 would multiply the difference to 0 anyway; it is handled here
                ' directly.
                If l1DR1.Text = "0" Then

                    l1Z2SN.Text = "0"

                Else

                    ' (Max − Min) × first cell, for example (26 − 8) × 3 = 54, which gets no
                    ' bonus. With 4 instead of 3 the product is 72, which reaches 60 and becomes
                    ' 102.
                    l1Z2SN.Text = CInt(CInt(l1DRMax.Text) - CInt(l1DRMin.Text)) * CInt(l1DR1.Text)

                    If CInt(l1Z2SN.Text) >= 60 Then

                        l1Z2SN.Text = CInt(l1Z2SN.Text) + 30

                    End If

                End If

            End If

        End If

        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        ' Unlike the six cell, which passes "0", this passes the new l1Z2SN text, because this
        ' click may change that section value.
        mPonistiUpis.AddPotez4(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False

        lDirigovana.Text = "Nema"

        ' On success the colour is copied from lSample; the err branch copies it from l1NMax
        ' instead.
        l1DRMax.ForeColor = lSample.ForeColor
        SetColor(l1DRMax, "Max")

        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"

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

        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub

        sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Dirigovano = False

        lDirigovana.Text = "Nema"

        l1DRMax.ForeColor = l1NMax.ForeColor

        Upisano = True

        OcistiSvaPolja()
        bVecSeMenja = True

        pct2.Visible = False
        pct1.Visible = True

        lBacanje.Tag = ""
        cboNajava.Text = "Nema"
        cboNajava1.Text = "Nema"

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

        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' The error path leaves "0" as this cell's value, but the section value and totals were
        ' not recomputed for it.
        l1DRMax.Text = "0"

    End Sub

End Class
