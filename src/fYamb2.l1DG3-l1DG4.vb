' Handles clicks on two cells of one scoring column, each of which scores the selected dice
' showing a single face value (3 or 4). A click first passes a set of guards: whose turn it is,
' whether an entry was already made this throw, any pending announcement, and whether the column's
' previous cell is filled. It then writes the cell's score and rebuilds the column subtotal, the
' section sum and the grand total from the label texts. Finally it decrements the shared move
' counter BrPoteza, ending the game at zero, or else records the move, resets the throw state and
' passes the turn by swapping the pct2 and pct1 markers.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1DG3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DG3.Click
        On Error GoTo Er
        ' The guards run in this order. Each one that fails shows a message and leaves every label
        ' and counter untouched.
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        ' The cell above must already hold a value, so this column fills strictly top-down: l1DG3
        ' needs l1DG2.
        If l1DG2.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim ODG As MsgBoxResult
        ' When at least one die is selected, ODG keeps its default value, which is not No. Only an
        ' explicit No answer aborts the entry.
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then ODG = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ODG = MsgBoxResult.No Then Exit Sub
        ' A selected die's Tag holds its face value as text. For example, tags "3", "3", "", "5",
        ' "3" give the cell 3+3+3 = 9.
        Dim broj As String = "3"
        With l1DG3
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Starting from "0" means a click with no matching dice still fills the cell, with
            ' zero.
            .Text = "0"
            If l1.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l2.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l3.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l4.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l5.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            SetColor(l1DG3, "3")
        End With
        ' The subtotal is rebuilt from scratch on each entry and skips empty cells, so no earlier
        ' sum is carried over.
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        ' The bonus applies only once all six cells are filled. A sum of 63 becomes 93, while 59
        ' stays 59.
        If (l1DG1.Text <> "") And (l1DG2.Text <> "") And (l1DG3.Text <> "") And (l1DG4.Text <> "") And (l1DG5.Text <> "") And (l1DG6.Text <> "") Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        ' Every subtotal label must hold numeric text. Otherwise CInt raises an error and control
        ' jumps to Er.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + _
            CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        ' BrPoteza counts the entries left in the game. When it reaches zero, GameOver2 receives
        ' both totals and the turn-handoff steps below are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        ' The move is recorded after the totals are updated, so AddPotez2 receives the new l1ZDG,
        ' l1Zbir1 and l1ZBIR labels.
        Call AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' Zeroing the throw count, re-enabling the throw button and setting Upisano together block
        ' a second entry until the next throw.
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        ' Hiding pct2 makes the first guard reject further clicks here until pct2 is shown again.
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Er:
        ' After any runtime error the message is shown, and the turn is still counted and handed
        ' over exactly as on success.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' The cell is forced to "0" last, so a failed entry leaves the cell filled with zero and
        ' the next cell becomes playable.
        l1DG3.Text = "0"
        Exit Sub
    End Sub

    ''' <summary>
    ''' Uses the same flow as l1DG3_Click, but scores face 4 and requires l1DG3 to be filled first.
    ''' </summary>
    Private Sub l1DG4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DG4.Click
        On Error GoTo Er
        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If SlNajava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        If l1DG3.Text = "" Then MsgBox("Polje nije na redu!", MsgBoxStyle.Information) : Exit Sub
        Dim ODG As MsgBoxResult
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then ODG = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        If ODG = MsgBoxResult.No Then Exit Sub
        Dim broj As String = "4"
        With l1DG4
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l2.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l3.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l4.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            If l5.Tag = broj Then .Text = CInt(.Text) + CInt(broj)
            SetColor(l1DG4, "4")
        End With
        ' This rebuild includes the new l1DG4 value and applies the same all-six-filled bonus
        ' rule.
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        If l1DG2.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        If l1DG3.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        If l1DG4.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        If l1DG5.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        If l1DG6.Text <> "" Then l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        If (l1DG1.Text <> "") And (l1DG2.Text <> "") And (l1DG3.Text <> "") And (l1DG4.Text <> "") And (l1DG5.Text <> "") And (l1DG6.Text <> "") Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + _
            CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        Exit Sub
Er:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text) : Exit Sub
        sndPlay("upis.wav")
        Call AddPotez2(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        ' As in l1DG3_Click, an error leaves l1DG4 filled with zero after the turn has passed.
        l1DG4.Text = "0"
        Exit Sub
    End Sub

End Class
