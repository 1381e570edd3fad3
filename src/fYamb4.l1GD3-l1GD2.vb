' Handles clicks on two cells of the second player's scoring column, the cells for faces three and
' two. Each handler refuses the click unless all of these hold: it is that player's turn, nothing
' has been written this turn, no announced or directed field is pending, and the cell one face
' higher already holds a value. A successful click scores the cell from the selected dice,
' rebuilds the column, section and grand totals, and counts down the remaining writes. It then
' either ends the game or records the move, clears the dice and hands the turn to the first
' player. Both handlers share form state (Upisano, Najava, Dirigovano, BrPoteza and the pct1/pct2
' turn markers) with the rest of the form.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1GD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD3.Click

      ' Any runtime error jumps to Err_, such as CInt failing on a non-numeric Text. That path
      ' still finishes the turn.
      On Error GoTo Err_

      ' A visible pct2 marks the second player's turn, and this column belongs to that player.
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
      If Dirigovano = True Then
         MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
         Exit Sub
      End If
      ' Cells in this column fill in descending face order, so the three can be written only once
      ' the four holds a value.
      If l1GD4.Text = "" Then
         MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
         Exit Sub
      End If

      ' odg keeps its default of 0 unless the prompt below runs. With at least one die selected,
      ' the No check therefore passes straight through.
      Dim odg As MsgBoxResult

      ' An empty Tag marks a die that is not selected. With none selected, the player may still
      ' confirm and write the cell, which then scores zero.
      If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
         odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
      End If

      If odg = MsgBoxResult.No Then Exit Sub

      ' iBroj is the face value this cell counts.
      Dim iBroj As String = "3"
      With l1GD3
         If .Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
         End If
         ' The score is the face value times the number of selected dice showing it. For example,
         ' Tags 3,5,3,3,1 give 0+3+3+3 = 9, and no threes leaves 0.
         .Text = "0"
         If l1.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l2.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l3.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l4.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l5.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         SetColor(l1GD3, "3")
      End With

      ' The column total is rebuilt from zero over all six cells and skips empty ones, so it stays
      ' correct whichever cells are filled.
      l1ZGD.Text = "0"

      If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
      If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
      If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
      If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
      If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
      If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)

      ' Zbir1 adds eight column totals, and each must already hold a number or CInt raises and
      ' control goes to Err_. ZBIR then adds the three section sums.
      l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
      l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

      ' BrPoteza counts the writes left in the game. At zero, GameOver4 receives both players'
      ' totals and names, and the turn handover is skipped.
      BrPoteza = BrPoteza - 1

      If BrPoteza = 0 Then
         GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
         Exit Sub
      End If

      sndPlay("upis.wav")

      AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

      ' These steps reset the throw counters and re-enable the throw buttons. Upisano is set so a
      ' second write this turn is refused, and the turn markers switch to the first player.
      lBacanje2.Text = 0
      lBacanje1.Text = 0
      cBacaj.Enabled = True
      cBacaj1.Enabled = True
      Upisano = True
      OcistiSvaPolja()
      bVecSeMenja = True
      pct2.Visible = False
      pct1.Visible = True

      ' Dice values, selection Tags and images are cleared so the next turn starts with no dice,
      ' and the announcement label returns to its default.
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

      ' With exactly two writes left, if CheckDirigovana reports true, the turn comes straight
      ' back to this player.
      If BrPoteza = 2 Then
         If CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
         End If
      End If
      Exit Sub
' The error path repeats the end-of-turn steps so the game does not stall, including its own
' decrement of BrPoteza.
Err_:
      MsgBox(Err.Description, MsgBoxStyle.Critical)
      BrPoteza = BrPoteza - 1

      If BrPoteza = 0 Then
         GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
         Exit Sub
      End If

      sndPlay("upis.wav")

      AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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

      If BrPoteza = 2 Then
         If CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
         End If
      End If
      ' The cell is set to zero only after the handover. A failed write therefore still fills the
      ' cell and lets the column order advance.
      l1GD3.Text = "0"
   End Sub

   ''' <summary>
   ''' This follows the same flow as the three handler, but counts twos.
   ''' </summary>
   Private Sub l1GD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD2.Click

      On Error GoTo Err_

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
      If Dirigovano = True Then
         MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
         Exit Sub
      End If
      ' The two is next in order after the three, so it needs the three cell filled first.
      If l1GD3.Text = "" Then
         MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
         Exit Sub
      End If

      Dim odg As MsgBoxResult

      If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
         odg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
      End If

      If odg = MsgBoxResult.No Then Exit Sub

      ' iBroj is the face value this cell counts, so three selected twos score 6.
      Dim iBroj As String = "2"
      With l1GD2
         If .Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
         End If
         .Text = "0"
         If l1.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l2.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l3.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l4.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         If l5.Tag = iBroj Then .Text = CInt(.Text) + CInt(iBroj)
         SetColor(l1GD2, "2")
      End With

      l1ZGD.Text = "0"

      If l1GD1.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD1.Text)
      If l1GD2.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD2.Text)
      If l1GD3.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD3.Text)
      If l1GD4.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD4.Text)
      If l1GD5.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD5.Text)
      If l1GD6.Text <> "" Then l1ZGD.Text = CInt(l1ZGD.Text) + CInt(l1GD6.Text)

      l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
      ' The grand total depends on this column's total having just been rebuilt above.
      l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

      BrPoteza = BrPoteza - 1

      If BrPoteza = 0 Then
         GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
         Exit Sub
      End If

      sndPlay("upis.wav")

      AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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

      ' This is the same check as in the three handler: with two writes left and CheckDirigovana
      ' true, this player keeps the turn.
      If BrPoteza = 2 Then
         If CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
         End If
      End If
      Exit Sub
Err_:
      MsgBox(Err.Description, MsgBoxStyle.Critical)
      BrPoteza = BrPoteza - 1

      If BrPoteza = 0 Then
         GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
         Exit Sub
      End If

      sndPlay("upis.wav")

      AddPotez4(Me, sender, l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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

      If BrPoteza = 2 Then
         If CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
         End If
      End If
      ' As in the three handler, the error path leaves the cell at zero so it counts as filled.
      l1GD2.Text = "0"
   End Sub

End Class
