' Scores the l1D5 and l1D6 cells of the column totalled into l1ZBIR, each click writing the
' current roll into one cell. Both handlers take the same path: guard checks on turn, an earlier
' write, announcements and fill order; then the sum of matching Tag values on l1 through l5; then
' a recompute of the subtotal l1ZD and the totals l1Zbir1 and l1ZBIR; then the hand-off to the
' other side. The shared form state Upisano, Najava, SlNajava and BrPoteza gates and counts moves,
' and when BrPoteza reaches zero GameOver2 runs instead of the hand-off.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1D5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D5.Click
        ' Any runtime error, such as CInt on non-numeric text, jumps to err, which still finishes
        ' the turn.
        On Error GoTo err

        ' The click only counts while pct2 is shown, which marks whose turn it is.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set after a write and blocks a second write in the same turn.
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' When either announcement flag is set, the click is refused.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Cells fill in order, so l1D5 needs l1D4 to hold a value first.
        If l1D4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim a As MsgBoxResult
        ' The prompt appears only when l1 through l5 all have empty Tags. Otherwise a keeps its
        ' default value, which is not No, so the write goes on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then Exit Sub

        Dim idx As String = "5"
        With l1D5
            ' A cell that already has text is never overwritten. An empty cell starts at "0" so
            ' the sums below can use CInt.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If
            ' Each Tag equal to "5" adds 5. For example, Tags "5","5","","5","2" give 0+5+5+5 =
            ' 15.
            If l1.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l2.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l3.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l4.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l5.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            SetColor(l1D5, "5")
        End With

        ' l1ZD is rebuilt from scratch by adding every non-empty cell from l1D1 to l1D6. Empty
        ' cells are skipped, which keeps CInt away from "".
        l1ZD.Text = "0"
        If l1D1.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        End If
        If l1D2.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        End If
        If l1D3.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        End If
        If l1D4.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        End If
        If l1D5.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        End If
        If l1D6.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
        End If

        ' l1Zbir1 adds the subtotals from l1ZD through l1ZN, and each of them must hold numeric
        ' text.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        ' BrPoteza counts down the remaining writes. At zero, GameOver2 gets both grand totals and
        ' both names, and the turn is not handed over.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Once the move is recorded, the throw counter is reset, throwing is enabled again, and
        ' visibility moves from pct2 to pct1.
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
' The handler reports the error, then runs the same bookkeeping as the normal path, so the turn
' still passes.
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' In the end the cell holds "0", whatever it held when the error struck.
        l1D5.Text = "0"
    End Sub


    ''' <summary>
    ''' Same flow as l1D5_Click, but for value 6, and it also applies the bonus check.
    ''' </summary>
    Private Sub l1D6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1D6.Click
        On Error GoTo err

        If pct2.Visible = False Then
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
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' l1D6 is the last cell in the order, so l1D5 must be filled first.
        If l1D5.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim a As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then Exit Sub

        ' Each Tag equal to "6" adds 6, so three matches give 18.
        Dim idx As String = "6"
        With l1D6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If
            If l1.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l2.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l3.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l4.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            If l5.Tag = idx Then
                .Text = CInt(.Text) + CInt(idx)
            End If
            SetColor(l1D6, "6")
        End With

        l1ZD.Text = "0"
        If l1D1.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D1.Text)
        End If
        If l1D2.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D2.Text)
        End If
        If l1D3.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D3.Text)
        End If
        If l1D4.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D4.Text)
        End If
        If l1D5.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D5.Text)
        End If
        If l1D6.Text <> "" Then
            l1ZD.Text = CInt(l1ZD.Text) + CInt(l1D6.Text)
        End If
        ' Once the sum reaches 60, 30 is added. For example, cells 3, 8, 12, 15, 25 and 18 sum to
        ' 81, so l1ZD becomes 111. A sum of 59 stays 59.
        If CInt(l1ZD.Text) >= 60 Then
            l1ZD.Text = CInt(l1ZD.Text) + 30
        End If

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)


        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1ZD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' As in l1D5_Click, the cell ends at "0" after an error.
        l1D6.Text = "0"
    End Sub


End Class
