Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a click on the lGD4 box. It scores the dice showing 4 into that box, recomputes the
    ''' lZGD column total and the grand totals, and counts down BrPoteza. It then either ends the
    ''' game or hands the turn to the second player.
    ''' </summary>
    Private Sub lGD4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD4.Click
        ' Any runtime error, such as CInt on a non-numeric Text, jumps to greska. That handler
        ' still finishes the turn as if an entry was made.
        On Error GoTo greska

        ' pct1 being visible marks the first player's turn. The handover below hides it, so this
        ' guard blocks a second click until control returns.
        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", 48)
            Exit Sub
        End If

        ' Upisano is set True after an entry, so only one box can be written per turn.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", 64)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", 64)
            Exit Sub
        End If

        ' Boxes in this column fill in order lGD5, then lGD4, then lGD3. This box opens only once
        ' lGD5 holds a value.
        If lGD5.Text = "" Then
            MsgBox("Polje nije na redu!", 64)
            Exit Sub
        End If
        ' Povr keeps its default value when no prompt is shown. So only an explicit No answer to
        ' the empty-selection prompt aborts the entry.
        Dim Povr As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Povr = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Povr = vbNo Then Exit Sub

        Dim Vr As String = "4"

        Dim Lab As Label = lGD4

        ' A non-empty box is refused. Otherwise it is seeded with "0" so the CInt additions below
        ' have a number to start from.
        If Lab.Text <> "" Then
            MsgBox("Polje je popunjeno!", 64)
            Exit Sub
        Else
            Lab.Text = "0"
        End If

        ' Each die whose Tag equals Vr adds 4, and the integer result converts back to text.
        ' Example: tags 4, 4, 2, "", 4 give 0+4+4+4 = 12.
        If l1.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l2.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l3.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l4.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l5.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)

        SetColor(lGD4, "4")

        Lab = Nothing

        ' The column total is rebuilt from zero rather than adjusted. Empty boxes are skipped, so
        ' a partly filled column still sums. Example: lGD1 = 3, lGD4 = 12, the rest empty gives
        ' 15.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        End If
        If lGD2.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        End If
        If lGD3.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        End If
        If lGD4.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        End If
        If lGD5.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        End If
        If lGD6.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        End If

        'ZBIR GORNJEG DELA
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        'ZBIR UKUPNI
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' BrPoteza counts remaining entries. At zero, GameOver4 receives both players' totals and
        ' names, and the handover below is skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        'Ubaci potez ovde:
        AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        'igrac 2
        'Promeni bacanja igraca:
        lBacanje2.Text = 0
        ' The throw counters for both players restart for the next turn.
        lBacanje1.Text = 0

        ' The roll buttons are re-enabled so the next player can throw.
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Set here so the guard at the top rejects further clicks this turn.
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        ' Swapping pct1 and pct2 passes the turn to the second player.
        pct1.Visible = False

        pct2.Visible = True

        'resetuj bacanje
        lBacanje.Tag = ""
        ' Each die loses its value and its Tag. The Tag is what the selection check and the
        ' scoring loop read, so a stale Tag would score again.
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

        ' The throw count and the announcement label return to their starting values, and the
        ' choose buttons stay off until the next roll.
        lBacanje.Text = "0"
        lNajava.Text = "Nema"
        cIzaberi.Enabled = False
        cIzaberi2.Enabled = False
        ' The dice pictures are cleared so no old face stays shown.
        l1.Image = Nothing
        l2.Image = Nothing
        l3.Image = Nothing
        l4.Image = Nothing
        l5.Image = Nothing
        ' Ends the normal path so it does not fall into the error handler.
        Exit Sub
' Shows the error text, then repeats the same turn-ending steps as the normal path. A failed entry
' still consumes a move and passes the turn.
greska:
        MsgBox(Err.Description, 16)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        'Ubaci potez ovde:
        AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        'igrac 2
        'Promeni bacanja igraca:
        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False

        pct2.Visible = True

        'resetuj bacanje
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


        ' After the handover the box is forced to "0", so it reads as filled and lGD3 becomes
        ' available.
        lGD4.Text = "0"

    End Sub
    ''' <summary>
    ''' Mirrors lGD4_Click for the 3 box. It requires lGD4 to be filled first, and the error path
    ''' forces lGD3 to "0".
    ''' </summary>
    Private Sub lGD3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lGD3.Click
        On Error GoTo greska


        If Not pct1.Visible Then
            MsgBox("Na redu je drugi igrač!", 48)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", 48)
            Exit Sub
        End If

        If Najava Then
            MsgBox("Polje je najavljeno!", 64)
            Exit Sub
        End If
        If Dirigovano Then
            MsgBox("Polje je dirigovano!", 64)
            Exit Sub
        End If

        ' lGD3 opens only after lGD4 holds a value, which keeps the column order going downward
        ' from lGD5.
        If lGD4.Text = "" Then
            MsgBox("Polje nije na redu!", 64)
            Exit Sub
        End If
        Dim Povr As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Povr = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Povr = vbNo Then Exit Sub

        ' Vr is both the face to match and the points per match. Example: tags 3, 1, 3, 3, "" give
        ' 9.
        Dim Vr As String = "3"

        Dim Lab As Label = lGD3

        If Lab.Text <> "" Then
            MsgBox("Polje je popunjeno!", 64)
            Exit Sub
        Else
            Lab.Text = "0"
        End If

        If l1.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l2.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l3.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l4.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)
        If l5.Tag = Vr Then Lab.Text = CInt(Lab.Text) + CInt(Vr)

        SetColor(lGD3, "3")

        Lab = Nothing

        ' Rebuilt from all six boxes, so the new lGD3 value and the earlier entries all count.
        lZGD.Text = "0"
        If lGD1.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD1.Text)
        End If
        If lGD2.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD2.Text)
        End If
        If lGD3.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD3.Text)
        End If
        If lGD4.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD4.Text)
        End If
        If lGD5.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD5.Text)
        End If
        If lGD6.Text <> "" Then
            lZGD.Text = CInt(lZGD.Text) + CInt(lGD6.Text)
        End If

        'ZBIR GORNJEG DELA
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)

        'ZBIR UKUPNI
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' As in lGD4_Click, reaching zero ends the game before the turn is handed over.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        'Ubaci potez ovde:
        AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        'igrac 2
        'Promeni bacanja igraca:
        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        ' Blocks any other box from being written until the turn changes.
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        ' Hides the first player's marker, which makes the guard at the top reject clicks until
        ' the turn comes back.
        pct1.Visible = False

        pct2.Visible = True

        'resetuj bacanje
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

        Exit Sub
' Same recovery as in lGD4_Click: the error is shown and the move is still counted and passed on.
greska:
        MsgBox(Err.Description, 16)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        'Ubaci potez ovde:
        AddPotez4(Me, sender, lZGD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)

        'igrac 2
        'Promeni bacanja igraca:
        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        pct1.Visible = False

        pct2.Visible = True

        'resetuj bacanje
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

        ' Marks lGD3 as filled with zero after a failed entry, so the column order can continue.
        lGD3.Text = "0"

    End Sub

End Class
