' Handles clicks on two cells of a dice-scoring column for the player shown by pct1, writing the
' sum of the selected dice that match the cell's face value. Each handler checks turn, write,
' announcement and directed-field state, and requires the cell below it to be filled first, so the
' column fills upward from lG3 to lG2 to lG1. After writing, it rebuilds the column total lZG, the
' section totals and the grand total lZBIR from label text. It then decrements BrPoteza and either
' ends the game through GameOver4 or calls AddPotez4 and hands the turn to the second player.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the twos cell: each die whose Tag is "2" adds 2, so tags 2, 2, 5, 2, 1 give 6.
    ''' </summary>
    Private Sub lG2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG2.Click
        'Klik na dvojke
        On Error GoTo Greska
        Dim Glas As MsgBoxResult
        ' pct1 being visible marks the first player's turn; the order of these guards decides
        ' which message appears when several apply.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The cell may be filled only once lG3 holds a value, which keeps this column filling from
        ' the bottom up.
        If lG3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Dice Tags hold the face values of the selected dice, and the player may confirm a write
        ' with none selected. Glas keeps its default value when any die is selected, so the
        ' following check stops only on an explicit No.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Glas = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Glas = MsgBoxResult.No Then Exit Sub
        Dim sParam As String = "2"
        With lG2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starting from "0" means an empty or non-matching selection writes 0 rather than
            ' leaving the cell empty, and that still counts as filled for the ones cell above.
            .Text = "0"
            If l1.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l2.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l3.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l4.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l5.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            SetColor(lG2, "2")
        End With

        ' The column total is rebuilt from every filled cell rather than incremented, so cells
        ' written by other handlers are included. No 30-point bonus is applied here, unlike in the
        ' ones handler.
        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        ' Every section total label must already hold numeric text, because CInt on an empty
        ' string raises an error that jumps to Greska.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the writes left in the game; the write that brings it to zero ends the
        ' game instead of passing the turn.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            ' AddPotez4 receives the clicked cell, the column and section totals, and no
            ' second-section cell, because the twos cell affects only the first section.
            sndPlay("upis.wav")
            'Ponisti potez
            AddPotez4(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
            lBacanje2.Text = 0
            lBacanje1.Text = 0
            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            ' Upisano blocks a second write in the same turn. Hiding pct1 and showing pct2 hands
            ' the turn over, and the first guard in each handler checks exactly that.
            Upisano = True
            OcistiSvaPolja()
            bVecSeMenja = True
            pct1.Visible = False
            pct2.Visible = True
            ' Clearing the Tag, Text and Image of every die and zeroing the throw counters means
            ' the next player starts with no selection carried over.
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

        Exit Sub

' Any runtime error, such as CInt on non-numeric label text, lands here. The turn is still
' consumed and handed over so that play continues.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            'Ponisti potez
            AddPotez4(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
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

        ' After the handover the cell is set to "0", so a failed write counts as a zero entry.
        ' When the game ends here, the earlier Exit Sub leaves the cell unchanged.
        lG2.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores the ones cell the same way, then also applies the bonus to the column total and
    ''' updates the second-section cell lZ2G, which depends on lG1.
    ''' </summary>
    Private Sub lG1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG1.Click
        'Klik na jedinice
        On Error GoTo Greska
        Dim Glas As MsgBoxResult
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Requires lG2 to be filled first, because ones is the last cell in this column's upward
        ' order.
        If lG2.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Glas = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Glas = MsgBoxResult.No Then Exit Sub
        Dim sParam As String = "1"
        With lG1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If l1.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l2.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l3.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l4.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            If l5.Tag = sParam Then .Text = CInt(.Text) + CInt(sParam)
            SetColor(lG1, "1")
        End With

        lZG.Text = "0"
        If lG1.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        If lG2.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        If lG3.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        If lG4.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        If lG5.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        If lG6.Text <> "" Then lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)

        ' A column total of 60 or more earns 30 extra, so 62 becomes 92. The bonus does not stack
        ' because lZG was rebuilt from scratch just above.
        If CInt(lZG.Text) >= 60 Then lZG.Text = CInt(lZG.Text) + 30


        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        ' lZ2G is computed only when the max, min and ones cells are all filled; otherwise it
        ' keeps its previous text.
        If lGMax.Text <> "" And lGMin.Text <> "" And lG1.Text <> "" Then
            ' If min is not below max, or ones is zero, the cell scores 0. Otherwise it is the
            ' difference times the ones value: max 28, min 8 and ones 3 give 20 × 3 = 60, which
            ' reaches the threshold and becomes 90.
            If CInt(lGMin.Text) >= CInt(lGMax.Text) Then
                lZ2G.Text = "0"
            ElseIf lG1.Text = "0" Then
                lZ2G.Text = "0"
            Else
                lZ2G.Text = (CInt(lGMax.Text) - CInt(lGMin.Text)) * CInt(lG1.Text)
                If CInt(lZ2G.Text) >= 60 Then lZ2G.Text = CInt(lZ2G.Text) + 30
            End If
        End If

        ' Because lZ2G may have just changed, the second-section total is recomputed here, while
        ' the twos handler leaves lZbir2 untouched.
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
        Else
            ' AddPotez4 also receives lZ2G, lZbir2 and lZ2G's new text here, so what it is given
            ' covers the second-section change as well.
            sndPlay("upis.wav")
            'Ponisti potez
            AddPotez4(Me, sender, lZG, lZbir1, lZBIR, True, False, lZ2G, lZbir2, lZ2G.Text, True)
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

        Exit Sub

' Recovery here matches the twos handler, including the second-section arguments passed to
' AddPotez4.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        Else
            sndPlay("upis.wav")
            'Ponisti potez
            AddPotez4(Me, sender, lZG, lZbir1, lZBIR, True, False, lZ2G, lZbir2, lZ2G.Text, True)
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

        ' A failed write leaves the ones cell at "0", while lZG and lZ2G keep whatever values they
        ' reached before the error.
        lG1.Text = "0"
    End Sub
End Class
