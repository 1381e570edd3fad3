' Handles a click on player two's ones cell in the l1GD column. It checks that the move is
' allowed, scores the selected dice showing 1, and recomputes this column's subtotals and the
' player's grand total. It then either ends the game or hands the turn to player one. Turn state
' lives in shared fields (Upisano, Najava, Dirigovano, BrPoteza) and in control visibility and
' Tags, which other handlers also read. The error branch repeats the end-of-turn steps, so the
' move is consumed even when scoring fails.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1GD1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GD1.Click
        Dim odgovor As Microsoft.VisualBasic.MsgBoxResult
        ' Any runtime error below, such as CInt on an empty label, jumps to L0.
        On Error GoTo L0
        ' pct2 being visible marks player two's turn; each guard exits before anything is written.
        If Not pct2.Visible Then 'NISI NA REDU
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then 'ODMAH IZLAZI AKO JE UPISANO 
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then 'ODMAH IZLAZI AKO JE AKTIVNA NAJAVA 
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True Then 'ODMAH IZLAZI AKO JE AKTIVNA DIRIGOVANO 
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The ones cell accepts a value only after l1GD2 has one.
        If l1GD2.Text = "" Then  'AKO NIJE AKTIVAN GORNJI DEO..
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' A chosen die carries its face value in Tag; an empty Tag means it was not chosen.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            odgovor = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        ' odgovor keeps its default unless the prompt was shown, so only an explicit No cancels.
        If odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim I As String = "1"
        With l1GD1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Start at zero and add one for each chosen die whose Tag is "1"; Tags 1, 1, 3, 1, 5
            ' give 3.
            .Text = "0"
            If l1.Tag = I Then
                .Text = CInt(.Text) + CInt(I)
            End If
            If l2.Tag = I Then
                .Text = CInt(.Text) + CInt(I)
            End If
            If l3.Tag = I Then
                .Text = CInt(.Text) + CInt(I)
            End If
            If l4.Tag = I Then
                .Text = CInt(.Text) + CInt(I)
            End If
            If l5.Tag = I Then
                .Text = CInt(.Text) + CInt(I)
            End If
            SetColor(l1GD1, "1")
        End With
        ' The upper subtotal is rebuilt from all six cells, skipping empty ones, and gains 30 at
        ' 60 or more.
        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        End If
        If l1GD2.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        End If
        If l1GD3.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        End If
        If l1GD4.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        End If
        If l1GD5.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        End If
        If l1GD6.Text <> "" Then
            l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)
        End If
        If CInt(l1ZGD.Text) >= 60 Then
            l1ZGD.Text = CInt(l1ZGD.Text) + 30
        End If
        ' All eight column subtotals must hold numbers here, otherwise CInt fails and control goes
        ' to L0.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        ' The second subtotal needs l1GDMax, l1GDMin and the ones cell filled; it is (max − min) ×
        ' ones, or zero if min is not below max or ones is 0. Max 28, min 8, ones 3 gives 60,
        ' raised to 90 by the bonus.
        If l1GDMax.Text <> "" And l1GDMin.Text <> "" And l1GD1.Text <> "" Then
            If CInt(l1GDMin.Text) >= CInt(l1GDMax.Text) Then
                l1Z2GD.Text = "0"
            Else
                If l1GD1.Text = "0" Then
                    l1Z2GD.Text = "0"
                Else
                    l1Z2GD.Text = (CInt(l1GDMax.Text) - CInt(l1GDMin.Text)) * CInt(l1GD1.Text)
                    If CInt(l1Z2GD.Text) >= 60 Then
                        l1Z2GD.Text = CInt(l1Z2GD.Text) + 30
                    End If
                End If
            End If
        End If
        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        'DECREMENT
        BrPoteza = BrPoteza - 1
        ' BrPoteza counts remaining moves; on the last one the game ends with both totals and
        ' names, skipping the handover.
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Records the move, resets throw counters and dice, clears the announcement, and passes
        ' the turn to player one by swapping pct2 and pct1.
        AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, True, False, l1Z2GD, l1Zbir2, l1Z2GD.Text, True)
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
        ' With two moves left and CheckDirigovana returning True, the turn goes straight back to
        ' player two.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' Shows the error, then runs the same end-of-turn sequence, so a failed move still uses up a turn.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        'DECREMENT
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, True, False, l1Z2GD, l1Zbir2, l1Z2GD.Text, True)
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
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' The cell is set to 0 after the handover so later clicks see it as filled; this is
        ' skipped when the game ended above.
        l1GD1.Text = "0"
    End Sub
End Class
