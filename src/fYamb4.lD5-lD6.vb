' Scores the fifth and sixth cells of the first player's D column in a two-player dice score
' sheet. Each click handler runs the same gate checks and then scores the selected dice that show
' the cell's face value. It then rebuilds the column subtotal lZD, the group sum lZbir1 and the
' grand total lZBIR, and spends one move from the shared BrPoteza counter. When no moves remain,
' GameOver4 receives both players' totals; otherwise the move is logged through AddPotez4, the
' dice and throw state is cleared and pct1/pct2 are swapped to pass the turn. Cells fill in order,
' so lD5 needs lD4 and lD6 needs lD5.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub lD5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD5.Click
        Dim Msg As MsgBoxResult

        ' Any runtime error below jumps to Err, which still spends the move and hands over the
        ' turn, so the game cannot stall on a failed write.
        On Error GoTo Err

        If pct1.Visible = False Then 'provera da li je na redu prvi igrač
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then 'ako je već bio upis
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then 'ako je najava
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True Then 'ako je dirigovanje
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cells in this column fill strictly top to bottom: an empty lD4 means this cell is not
        ' yet allowed.
        If lD4.Text = "" Then 'ako prethodno nije bilo upisano u sledeće polje
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Msg is set only here; when at least one die is selected it keeps its default value,
        ' which is not No, so scoring goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Msg = MsgBoxResult.No Then Exit Sub

        Dim k As String = "5"
        With lD5
            ' This check runs after the no-dice prompt, so a player may confirm continuing and
            ' still be refused here.
            If .Text <> "" Then 'ako je vec bio upis
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' The score is the sum of the selected dice whose Tag equals the face value; tags
            ' 5,5,3,5,1 give 0+5+5+5 = 15, and with no match the cell gets 0, which still counts
            ' as filled.
            .Text = "0"
            If l1.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l2.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l3.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l4.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l5.Tag = k Then .Text = CInt(.Text) + CInt(k)

            SetColor(lD5, "5")
        End With

        ' The column subtotal is rebuilt from scratch and skips empty cells, so it is right
        ' whichever cells are already filled.
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)
        ' Each subtotal label must hold a number, because CInt of an empty Text raises an error
        ' and sends control to Err.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts the moves left in the whole game and is checked before any turn
        ' handover, so the final write ends the game instead.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            ' GameOver4 gets this player's grand total and name, then the second player's total
            ' from l1ZBIR and name.
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            ' The clicked cell is passed as sender with the refreshed totals; the final argument
            ' is False here and True in the lD6 handler.
            AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' Upisano blocks a second write this turn, and hiding pct1 makes the first gate of
            ' every first-player handler return early.
            Upisano = True

            OcistiSvaPolja()

            bVecSeMenja = True
            ' Swapping the markers passes the turn, because each handler first reads pct1.Visible
            ' to decide whose turn it is.
            pct1.Visible = False : pct2.Visible = True

            ' The dice labels lose their values, tags and images so that nothing selected carries
            ' over into the next player's throw.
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

            l1.Image = Nothing : l2.Image = Nothing
            l3.Image = Nothing : l4.Image = Nothing
            l5.Image = Nothing

        End If

        Exit Sub
' The error path repeats the end-of-turn sequence, so a failed score still costs the move and
' passes the turn.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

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

        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing

        ' The cell is forced to 0 after logging, so it reads as filled and the next cell becomes
        ' available.
        lD5.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as lD5_Click for the sixth cell, with a bonus added to the column subtotal.
    ''' </summary>
    Private Sub lD6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD6.Click
        Dim Msg As MsgBoxResult

        On Error GoTo Err

        If pct1.Visible = False Then 'provera da li je na redu prvi igrač
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then 'ako je već bio upis
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava = True Then 'ako je najava
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True Then 'ako je dirigovanje
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Requires lD5 to be filled, which keeps the top-to-bottom order.
        If lD5.Text = "" Then 'ako prethodno nije bilo upisano u sledeće polje
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Msg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Msg = MsgBoxResult.No Then Exit Sub

        Dim k As String = "6"
        With lD6
            If .Text <> "" Then 'ako je vec bio upis
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If

            .Text = "0"
            If l1.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l2.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l3.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l4.Tag = k Then .Text = CInt(.Text) + CInt(k)
            If l5.Tag = k Then .Text = CInt(.Text) + CInt(k)


            SetColor(lD6, "6")
        End With

        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)

        ' A column subtotal of 60 or more gains 30, so 62 becomes 92; of the two handlers here
        ' only this one applies the bonus, so it counts once the last cell, lD6, is written.
        If CInt(lZD.Text) >= 60 Then lZD.Text = CInt(lZD.Text) + 30
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' The move is spent only after all totals are refreshed, so GameOver4 below sees the final
        ' sums.
        BrPoteza -= 1


        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True

            OcistiSvaPolja()

            bVecSeMenja = True
            pct1.Visible = False : pct2.Visible = True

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

            l1.Image = Nothing : l2.Image = Nothing
            l3.Image = Nothing : l4.Image = Nothing
            l5.Image = Nothing

        End If

        Exit Sub
Err:
        ' Same recovery as in lD5_Click: the move is still spent and the turn still passes.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True
        pct1.Visible = False : pct2.Visible = True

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

        l1.Image = Nothing : l2.Image = Nothing
        l3.Image = Nothing : l4.Image = Nothing
        l5.Image = Nothing

        ' Forced to 0 so the cell counts as filled even though scoring failed.
        lD6.Text = "0"
    End Sub


End Class
