' Handles clicks on two score cells of the form, lR3 and lR4, which accept a value only while pct1
' is visible, only once per turn, only when neither Najava nor SlNajava is set and only when
' lBacanje reads "1". The clicked cell gets the sum of every label l1–l5 whose Tag equals the
' cell's number. The subtotal lZR, the section total lZbir1 and the grand total lZBIR are then
' rebuilt from the other labels' text. Each handler counts down the shared BrPoteza: at zero
' GameOver2 ends the game, otherwise the move is passed to AddPotez2, the selection is cleared and
' pct2 is shown instead of pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub lR3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR3.Click
        ' Any runtime error, such as CInt on blank or non-numeric label text, jumps to
        ' GreskaUnosa, and that path still uses up the move.
        On Error GoTo GreskaUnosa
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set to True below once a value is written, so it must be reset elsewhere
        ' before this player can write again.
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
        ' lBacanje holds the roll count as text, and this cell accepts a value only when it reads
        ' exactly "1".
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' myBreak keeps its default of 0 unless the prompt is shown, and 0 is not MsgBoxResult.No,
        ' so when any label has a tag the check below lets the entry proceed.
        Dim myBreak As MsgBoxResult
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
            myBreak = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If myBreak = MsgBoxResult.No Then Exit Sub
        Dim NumTag As String = "3"
        With lR3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starting from "0" makes the cell show 0 instead of staying blank when no tag
            ' matches, and a non-blank cell is refused by the check above on later clicks.
            .Text = "0"
            ' Example: tags "3", "3", "", "5", "3" add 3 three times, so the cell shows 9.
            If l1.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l2.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l3.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l4.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l5.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            SetColor(Me.lR3, NumTag)
        End With
        ' The subtotal is rebuilt from scratch over lR1–lR6 on every entry and skips blank cells,
        ' so the order in which cells were filled does not change it.
        lZR.Text = "0"
        If lR1.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        End If
        If lR2.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        End If
        If lR3.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        End If
        If lR4.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        End If
        If lR5.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        End If
        If lR6.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        End If
        ' The bonus applies only when all six cells are filled: a sum of 62 becomes 92, while a
        ' sum of 59 stays 59.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If
        ' Each label summed here must hold numeric text, because CInt on a blank string throws and
        ' sends control to GreskaUnosa.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' When the count reaches zero the handler returns before recording the move or passing the
        ' turn, and GameOver2 receives this player's lZBIR and the other player's l1ZBIR.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' AddPotez2 receives the clicked label (sender) together with the three totals this
        ' handler updated.
        AddPotez2(Me, CType(sender, Windows.Forms.Label), lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        ' The entry flags are set and the fields cleared before pct1 is hidden and pct2 shown,
        ' which passes control to the other player.
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
' The error path skips the rest of the scoring but still counts down BrPoteza, records the move
' and passes the turn, just as the normal path does.
GreskaUnosa:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, CType(sender, Windows.Forms.Label), lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' This runs after the turn has passed, so whatever partial value the cell held is replaced
        ' by "0".
        lR3.Text = "0"
    End Sub

    ''' <summary>
    ''' Works the same way as lR3_Click, with "4" as the number: for example, two labels tagged "4"
    ''' give 8.
    ''' </summary>
    Private Sub lR4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lR4.Click
        On Error GoTo GreskaUnosa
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
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim myBreak As MsgBoxResult
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
            myBreak = MsgBox("Niste izabrali nijednu kockicu!" + vbNewLine + "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If myBreak = MsgBoxResult.No Then Exit Sub
        ' NumTag is both the tag that is matched and the amount added for each match.
        Dim NumTag As String = "4"
        With lR4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l2.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l3.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l4.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            If l5.Tag = NumTag Then
                .Text = CInt(.Text) + CInt(NumTag)
            End If
            SetColor(Me.lR4, NumTag)
        End With
        lZR.Text = "0"
        If lR1.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR1.Text)
        End If
        If lR2.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR2.Text)
        End If
        If lR3.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR3.Text)
        End If
        If lR4.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR4.Text)
        End If
        If lR5.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR5.Text)
        End If
        If lR6.Text <> "" Then
            lZR.Text = CInt(lZR.Text) + CInt(lR6.Text)
        End If
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            ' The same bonus rule as in lR3_Click: it applies only once lR1–lR6 are all filled and
            ' their sum is at least 60.
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, CType(sender, Windows.Forms.Label), lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        Exit Sub
GreskaUnosa:
        MsgBox(Err.Description, vbCritical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver2(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez2(Me, CType(sender, Windows.Forms.Label), lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        pct1.Visible = False
        pct2.Visible = True
        ' As in lR3_Click, this runs after the turn has passed and leaves the cell showing "0".
        lR4.Text = "0"
    End Sub

End Class
