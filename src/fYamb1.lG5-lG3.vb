' Three click handlers, for lG5, lG4 and lG3, share one flow. The form flags Upisano, Najava and
' SlNajava and the field below the clicked one decide whether the click is allowed. The clicked
' field then gets the sum of every label among l1 to l5 whose Tag equals its face value. The
' column total lZG is rebuilt from lG1 to lG6 and carried into lZbir1 and then lZBIR, and BrPoteza
' is decremented. At zero GameOver gets the grand total; otherwise AddPotez1 records the turn,
' throwing is re-enabled and Upisano blocks a second entry. Fields fill bottom-up: lG6, then lG5,
' lG4, lG3.
Imports WMPLib

Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region " Gornji deo tabele "

    ''' <summary>
    ''' This handler needs lG6 to be filled first and scores Tags equal to "5".
    ''' </summary>
    Private Sub lG5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG5.Click
        ' Any runtime error in the body, such as CInt on non-numeric Text, jumps to Greska, which
        ' still spends a move.
        On Error GoTo Greska
        ' Upisano is set to True after each entry here, so only one field can be written per turn
        ' until it is cleared elsewhere.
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
        ' Order rule: lG5 can be filled only after lG6 has text.
        If lG6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim vOdg As MsgBoxResult

        ' And evaluates all five comparisons, so the prompt appears only when every Tag is empty.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
        vOdg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)

        ' When the prompt was not shown, vOdg keeps its default of zero, which is not
        ' MsgBoxResult.No, so the entry proceeds.
        If vOdg = MsgBoxResult.No Then Exit Sub

        ' vrnd is both the Tag value that is matched and the amount added per match.
        Dim vrnd As String = "5"
        With lG5
            ' A filled field is never overwritten. An empty one starts at "0", so an entry with no
            ' matching Tag records zero instead of staying empty.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If
            ' Each matching Tag adds the face value. For example, if l2 and l4 carry "5", Text
            ' goes from "0" to "5" to "10".
            If l1.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l2.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l3.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l4.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l5.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))

            SetColor(lG5, "5")
        End With
        ' lZG is rebuilt from scratch over all six fields, skipping empty ones, so it never
        ' double-counts. For example, lG6=12 and lG5=10 with the rest empty gives 22.
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG1.Text))
        If lG2.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG2.Text))
        If lG3.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG3.Text))
        If lG4.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG4.Text))
        If lG5.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG5.Text))
        If lG6.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG6.Text))
        ' lZbir1 adds lZG to seven other totals. Each of them must hold numeric text or CInt
        ' raises an error and control goes to Greska.
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
        CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        ' The grand total is the sum of the three section sums.
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' BrPoteza counts the remaining entries. At zero the game ends with the grand total and
        ' player name instead of preparing the next turn.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
        Else
            sndPlay("upis.wav")
            ' The following steps prepare the next turn: lBacanje is reset to 0, throwing is
            ' allowed again and entries are locked.
            AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' On error the message is shown, and then the move is consumed and the turn finished exactly as on
' the normal path.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        ' This runs only when the game did not end, and it forces the clicked field to "0" so it
        ' counts as filled.
        lG5.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as lG5_Click, but it needs lG5 to be filled and scores Tags equal to "4".
    ''' </summary>
    Private Sub lG4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG4.Click
        On Error GoTo Greska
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
        ' lG4 is refused until lG5 has text, which keeps the bottom-up order.
        If lG5.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim vOdg As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
        vOdg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)

        If vOdg = MsgBoxResult.No Then Exit Sub

        ' For example, three Tags of "4" give 4+4+4 = 12.
        Dim vrnd As String = "4"
        With lG4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If
            If l1.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l2.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l3.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l4.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l5.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))

            SetColor(lG4, "4")
        End With
        ' lZG is recomputed in full, so the new lG4 value and all earlier fields are included.
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG1.Text))
        If lG2.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG2.Text))
        If lG3.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG3.Text))
        If lG4.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG4.Text))
        If lG5.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG5.Text))
        If lG6.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG6.Text))
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
        CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' The same move counter as in the other handlers, shared across the whole form.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' Same recovery as in lG5_Click: the move counts even when an error interrupted scoring.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        ' The field is set to "0" only after a non-final move, because the game-over branch exits
        ' first.
        lG4.Text = "0"
    End Sub

    ''' <summary>
    ''' This handler needs lG4 to be filled and scores Tags equal to "3".
    ''' </summary>
    Private Sub lG3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lG3.Click
        On Error GoTo Greska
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
        ' lG3 follows lG4 in the bottom-up chain.
        If lG4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim vOdg As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then _
        vOdg = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)

        If vOdg = MsgBoxResult.No Then Exit Sub

        ' For example, two Tags of "3" and three of another value give 6.
        Dim vrnd As String = "3"
        With lG3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If
            If l1.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l2.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l3.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l4.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))
            If l5.Tag = vrnd Then .Text = CStr(CInt(.Text) + CInt(vrnd))

            SetColor(lG3, "3")
        End With
        ' The column total is recomputed again, so its value never depends on which field was
        ' filled last.
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG1.Text))
        If lG2.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG2.Text))
        If lG3.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG3.Text))
        If lG4.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG4.Text))
        If lG5.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG5.Text))
        If lG6.Text <> "" Then lZG.Text = CStr(CInt(lZG.Text) + CInt(lG6.Text))
        lZbir1.Text = CStr(CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + _
        CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        lZBIR.Text = CStr(CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        ' When this entry uses up the last move, GameOver receives lZBIR and the turn-reset steps
        ' are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        Exit Sub
' Errors take the same path as the other handlers: report the error, spend the move, then finish
' or reset the turn.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez1(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            lBacanje.Text = 0
            cBacaj.Enabled = True
            Upisano = True
            OcistiSvaPolja()
        End If
        ' Marks lG3 as used with zero when the error path ends without game over.
        lG3.Text = "0"
    End Sub

#End Region

End Class
