' Scores two cells of a dice-game sheet, lD3 and lD4, for the player whose turn is marked by pct1
' being visible. Each click handler refuses the entry when it is not this player's turn, an entry
' was already made, a Najava or Dirigovano flag is set, the cell above is still empty, or the cell
' is already filled. It then writes the sum of the dice whose Tag matches the cell's face value,
' recomputes the column total lZD and the grand totals, and decrements BrPoteza. At zero,
' GameOver4 receives both players' totals; otherwise AddPotez4 logs the move and the dice and turn
' markers are reset for the second player.
Imports IxriDor.mMain
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the cell with the total of the dice showing three. The entry is accepted only after
    ''' lD2 holds a value, so this column fills from top to bottom.
    ''' </summary>
    Private Sub lD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD3.Click
        ' Any run-time error, such as CInt on a non-numeric total label, jumps to L0, which
        ' reports it and still uses up the move.
        On Error GoTo L0

        '****************************************************************************
        ' Provere
        '****************************************************************************
        If pct1.Visible = False Then
            ' A visible pct1 marks this player's turn. A successful entry hides it, so a second
            ' click is rejected here.
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano is set to True once an entry is made, and these handlers never clear it.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If Najava Then
                MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Dirigovano Then
                MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
                Exit Sub
            End If
            '****************************************************************************

            If lD2.Text = "" Then
                ' An empty lD2 means the previous cell of this column is still open, so lD3 may
                ' not be taken yet.
                MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
                Exit Sub
            End If

            ' olg keeps its default value unless the prompt below is shown, and that default is
            ' not No, so the handler continues whenever at least one die is selected.
            Dim olg As MsgBoxResult

            ' An empty Tag on all five dice means none was chosen. The player may still confirm,
            ' and the cell is then scored as 0.
            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                olg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            End If

            If olg = MsgBoxResult.No Then Exit Sub

            ' Dice whose Tag equals this string are counted, and the same string is parsed as the
            ' value added for each matching die.
            Dim strI As String = "3"

            With lD3
                ' A cell that already has text is never overwritten. The check sits inside With,
                ' so it reads lD3.Text.
                If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
                ' Seeding with "0" gives each match a number to add to, and leaves 0 when no die
                ' matches.
                .Text = "0"

                ' Example: tags "3", "3", "5", "3", "1" give 0+3+3+3 = 9 in lD3.
                If l1.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l2.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l3.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l4.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l5.Tag = strI Then .Text = CInt(.Text) + CInt(strI)

                ' SetColor receives the cell and its face value after the score is written.
                SetColor(lD3, "3")
            End With

            '****************************************************************************
            ' donji deo
            '****************************************************************************

            lZD.Text = "0"

            ' The column total counts only filled cells, so empty lD cells add nothing. For
            ' example, lD1 = 2, lD2 = 6, lD3 = 9 with the rest empty gives lZD = 17.
            If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
            If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
            If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
            If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
            If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
            If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)

            ' lZbir1 adds the eight column totals. CInt on any of them that is empty raises an
            ' error and sends control to L0.
            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

            ' lZBIR is the grand total over lZbir1, lZbir2 and lZbir3, and it is the value passed
            ' to GameOver4 and AddPotez4.
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            ' BrPoteza counts the remaining entries. The entry that brings it to zero ends the
            ' game instead of passing the turn.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                ' GameOver4 gets this player's total and name together with the second player's
                ' total from l1ZBIR and name. The handler then returns without the turn reset
                ' below.
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")

                ' The move is logged with the clicked cell as sender, along with the updated
                ' column and grand totals.
                AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

                ' Clearing both throw counters and enabling both throw buttons lets the next
                ' player start rolling.
                lBacanje2.Text = 0
                lBacanje1.Text = 0

                cBacaj.Enabled = True
                cBacaj1.Enabled = True

                ' Set after the entry, so any further click on a guarded cell is refused.
                Upisano = True

                OcistiSvaPolja()

                bVecSeMenja = True

                ' Swapping the two markers passes the turn to the second player.
                pct1.Visible = False
                pct2.Visible = True

                ' Clearing each die's Text, Tag and Image removes both the faces and the
                ' selection, so the next turn starts with no dice chosen. lNajava shows "Nema"
                ' again.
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

            End If

            '****************************************************************************
            Exit Sub
' On the error path the error is reported, then the end-of-turn steps are repeated so the turn
' passes even though scoring failed.
L0:
            MsgBox(Err.Description, MsgBoxStyle.Critical)

            ' The decrement happens here too, so a failed entry still uses up one of the remaining
            ' moves.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")

                AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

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

                ' The cell is forced to "0", so after an error it counts as filled with no points
                ' and cannot be chosen again.
                lD3.Text = "0"

            End If


        End If

    End Sub

    ''' <summary>
    ''' Follows the same flow as lD3_Click for the cell that counts fours. It opens only after lD3
    ''' has a value.
    ''' </summary>
    Private Sub lD4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD4.Click
        On Error GoTo L0

        '****************************************************************************
        ' Provere
        '****************************************************************************

        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        Else
            If Najava Then
                MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            If Dirigovano Then
                MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
                Exit Sub
            End If
            '****************************************************************************

            If lD3.Text = "" Then
                ' An empty lD3 blocks lD4, which keeps the downward order of this column.
                MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
                Exit Sub
            End If

            Dim olg As MsgBoxResult

            If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
                olg = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            End If

            If olg = MsgBoxResult.No Then Exit Sub

            ' Example: tags "4", "2", "4", "4", "6" give 0+4+4+4 = 12 in lD4.
            Dim strI As String = "4"

            With lD4
                If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
                .Text = "0"

                If l1.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l2.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l3.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l4.Tag = strI Then .Text = CInt(.Text) + CInt(strI)
                If l5.Tag = strI Then .Text = CInt(.Text) + CInt(strI)

                SetColor(lD4, "4")
            End With

            '****************************************************************************
            ' donji deo
            '****************************************************************************

            lZD.Text = "0"

            ' lZD is rebuilt from all six cells on every entry, so it already includes the new lD4
            ' value. Adding lD4 = 12 to the 17 from the earlier example gives 29.
            If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
            If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
            If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
            If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
            If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
            If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)

            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")

                AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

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

            End If

            '****************************************************************************
            Exit Sub
' On error, the same turn-ending steps run as in lD3_Click, and lD4 is set to "0" at the end.
L0:
            MsgBox(Err.Description, MsgBoxStyle.Critical)

            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            Else
                sndPlay("upis.wav")

                AddPotez4(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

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

                lD4.Text = "0"

            End If


        End If

    End Sub


End Class
