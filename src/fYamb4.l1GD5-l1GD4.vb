' Handles clicks on two score cells of the second player's l1GD column. Each click writes the sum
' of the matching dice and then ends the turn. Each handler first checks, in order, that pct2 is
' shown, that nothing was written this turn, that no announced or directed field is pending, and
' that the neighbouring cell is filled: l1GD5 needs l1GD6, and l1GD4 needs l1GD5. After scoring,
' the column total l1ZGD, the subtotal l1Zbir1 and the grand total l1ZBIR are rebuilt. The shared
' BrPoteza counter is decremented; at zero the game ends through GameOver4, otherwise the dice and
' flags are cleared and the turn passes to pct1.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Podešavanja"

#Region "Timer-i"

    Private Sub l1GD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD5.Click
        ' Any runtime error below jumps to Gr, which still counts the move and passes the turn.
        On Error GoTo Gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        ' Order rule: this cell accepts a value only after l1GD6 holds text, and l1GD4 in turn
        ' waits for this cell.
        If l1GD6.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        ' Empty tags on all five dice means no die is kept; answering Yes goes on and writes 0
        ' into the cell.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim K As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If K = MsgBoxResult.No Then Exit Sub
        End If

        Dim aSabrati As String = "5"
        With l1GD5
            ' A filled cell is never overwritten, so a second click on it only shows a message.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Each die whose Tag is "5" adds 5. For example, tags 5,5,2,5,1 give 0+5+5+5 = 15.
            ' Text is converted to Integer and back to String on each step.
            If l1.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l2.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l3.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l4.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l5.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            SetColor(l1GD5, "5")
        End With

        ' The column total is rebuilt from zero over all six cells, skipping empty ones, so it is
        ' correct whichever cell was just written.
        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)

        ' l1Zbir1 adds the eight column totals and l1ZBIR adds the three subtotals. CInt on an
        ' empty label raises an error that jumps to Gr, so these labels must already hold numbers.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the entries left. Reaching 0 hands both totals and both player names to
        ' GameOver4 instead of preparing another turn.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            ' Resets for the other player: throw counters go to 0, the throw buttons are
            ' re-enabled, and Upisano is set so the check at the top blocks a second entry. Dice
            ' texts, tags and images are cleared so no old selection is scored.
            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True
            Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
            ' Swapping pct2 off and pct1 on is what the turn check at the top of each handler
            ' reads.
            pct2.Visible = False : pct1.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' With exactly two entries left, a True result from CheckDirigovana swaps the
            ' indicators back, and this player moves again.
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False : pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        Exit Sub
' The error path repeats the normal ending without the scoring, so the move is still counted. In
' the non-final branch it then sets the cell to "0" so the cell counts as filled.
Gr:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True
            Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
            pct2.Visible = False : pct1.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False : pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            l1GD5.Text = "0"
        End If
    End Sub

    ''' <summary>
    ''' Same flow as l1GD5_Click with face value 4; its order check requires l1GD5 to be filled.
    ''' </summary>
    Private Sub l1GD4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD4.Click
        On Error GoTo Gr
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If Dirigovano Then MsgBox("Polje je dirigovano!", MsgBoxStyle.Information) : Exit Sub
        If l1GD5.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim K As MsgBoxResult = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If K = MsgBoxResult.No Then Exit Sub
        End If

        Dim aSabrati As String = "4"
        With l1GD4
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            ' Example: tags 4,4,6,1,3 give 0+4+4 = 8; no matching die leaves 0.
            If l1.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l2.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l3.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l4.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            If l5.Tag = aSabrati Then .Text = CInt(.Text) + CInt(aSabrati)
            SetColor(l1GD4, "4")
        End With

        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
        If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
        If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
        If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
        If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
        If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)

        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True
            Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
            pct2.Visible = False : pct1.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            ' Same two-entries-left check as in l1GD5_Click: a True result from CheckDirigovana
            ' returns the move to this player.
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False : pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
        End If
        Exit Sub
' As in the l1GD5 handler, an error still uses up the move and, on the non-final branch, writes 0
' into l1GD4.
Gr:     MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje2.Text = 0 : lBacanje1.Text = 0
            cBacaj.Enabled = True : cBacaj1.Enabled = True
            Upisano = True : OcistiSvaPolja() : bVecSeMenja = True
            pct2.Visible = False : pct1.Visible = True
            lBacanje.Tag = ""
            l1.Text = "" : l1.Tag = ""
            l2.Text = "" : l2.Tag = ""
            l3.Text = "" : l3.Tag = ""
            l4.Text = "" : l4.Tag = ""
            l5.Text = "" : l5.Tag = ""
            lBacanje.Text = "0" : lNajava.Text = "Nema"
            cIzaberi.Enabled = False : cIzaberi2.Enabled = False
            l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing
            If BrPoteza = 2 Then
                If CheckDirigovana() Then
                    pct1.Visible = False : pct2.Visible = True
                    MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
                End If
            End If
            l1GD4.Text = "0"
        End If
    End Sub

#End Region

#End Region

End Class
