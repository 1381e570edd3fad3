' Records a score in the sixes or fives cell of one scoresheet column when the player on turn
' clicks it, then ends that turn. Each handler runs a chain of guards: pct1 must be visible,
' Upisano, Najava and Dirigovano must be False, and the cell that comes before it must already
' hold a value. If no die is held, the player is asked to confirm. The handler then adds up the
' held dice that match the face and rebuilds the column total lZG, the subtotal lZbir1 and the
' grand total lZBIR. It decrements the shared BrPoteza counter and calls GameOver4 when that
' counter reaches zero. Otherwise it logs the move with AddPotez4, clears the dice, sets Upisano
' and swaps pct1 for pct2, so lGMax, lG6 and lG5 must be filled in that order.
Partial Public Class fYamb4

    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
#End Region

    ''' <summary>
    ''' Scores face 6 and is accepted only after lGMax holds a value.
    ''' </summary>
    Private Sub lG6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG6.Click
        ' A run-time error anywhere below jumps to ErrHandler, which still finishes the turn.
        On Error GoTo ErrHandler
        ' A visible pct1 means this sheet's player is on turn, and each successful write hides it.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Upisano becomes True at the end of every write, which blocks a second write in the same
        ' turn.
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
        If lGMax.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msgs As MsgBoxResult
        ' msgs is assigned only when no die Tag is set; otherwise it keeps its default value 0,
        ' which is not MsgBoxResult.No, so the write goes ahead without a prompt.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msgs = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine _
             & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msgs = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim s As String = "6"
        With lG6
            ' Empty text is the only marker of an unused cell, because "0" is a valid score.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            ' Each die whose Tag equals the face adds the face value; for example, Tags 6, 6, 3,
            ' 6, 1 give 0+6+6+6 = 18, and with no 6 held the cell stays 0.
            If l1.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l2.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l3.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l4.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l5.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            ' Colouring is applied after the final value is in the cell.
            SetColor(lG6, "6")
        End With
        ' lZG is rebuilt from all six cells instead of incremented, and empty cells are skipped so
        ' they count as 0; for example, lG1=3, lG6=18 and the rest empty gives 21.
        lZG.Text = "0"
        If lG1.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        End If
        If lG2.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        End If
        If lG3.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        End If
        If lG4.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        End If
        If lG5.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        End If
        If lG6.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)
        End If

        ' CInt raises an error on empty text, so each of the eight total labels must already hold
        ' a number.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + _
            CInt(lZGD.Text) + CInt(lZDG.Text) _
            + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) _
            + CInt(lZN.Text)

        ' lZBIR adds the three subtotals, and l1ZBIR is passed to GameOver4 next to lPlayer2 as
        ' the other score.
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + _
           CInt(lZbir3.Text)

        ' BrPoteza counts the writes left; at zero the game ends and the turn-passing steps below
        ' are skipped.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

        ' The move is logged with the clicked cell as sender and with the freshly updated totals.
        AddPotez4(Me, sender, lZG, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True
        ' Showing pct2 passes the turn, and the pct1 guard at the top then rejects clicks here
        ' until pct1 is shown again.
        pct1.Visible = False
        pct2.Visible = True
        lBacanje.Tag = ""

        ' Tags must be cleared as well as Text, because the scoring compares Tag to decide which
        ' dice count.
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

' The error path repeats the whole end-of-turn sequence, so a failed write still uses up a move
' and passes the turn.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")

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
        ' Forcing the cell to "0" after the reset makes it count as filled, so later clicks on it
        ' are refused and the next cell in order becomes available.
        lG6.Text = "0"
    End Sub

    ''' <summary>
    ''' Scores face 5 in the same way as face 6, but it needs lG6 filled first.
    ''' </summary>
    Private Sub lG5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lG5.Click
        On Error GoTo ErrHandler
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
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' An empty lG6 means the sixes cell has not been written yet, so the fives cell is not yet
        ' open.
        If lG6.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim msgs As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            msgs = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine _
             & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If msgs = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Only this face value differs from the sixes handler, both for matching Tags and for the
        ' amount added.
        Dim s As String = "5"
        With lG5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            If l1.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l2.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l3.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l4.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            If l5.Tag = s Then
                .Text = CInt(.Text) + CInt(s)
            End If
            SetColor(lG5, "5")
        End With
        lZG.Text = "0"
        If lG1.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG1.Text)
        End If
        If lG2.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG2.Text)
        End If
        If lG3.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG3.Text)
        End If
        If lG4.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG4.Text)
        End If
        If lG5.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG5.Text)
        End If
        If lG6.Text <> "" Then
            lZG.Text = CInt(lZG.Text) + CInt(lG6.Text)
        End If
        ' The subtotal is taken after lZG has been rebuilt, so it already includes the new fives
        ' score.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + _
            CInt(lZGD.Text) + CInt(lZDG.Text) _
            + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) _
            + CInt(lZN.Text)

        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + _
           CInt(lZbir3.Text)

        ' The game-over check comes before logging, so the final write is not passed to AddPotez4.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")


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
        Exit Sub

' As with sixes, an error still consumes a move and goes through the full turn change.
ErrHandler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")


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
        ' The zero placed here lets lG5 count as written, so a later click on it is refused.
        lG5.Text = "0"
    End Sub
End Class
