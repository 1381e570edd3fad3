' Handles player one's clicks on the threes and fours cells of the directed column of the Yamb
' score sheet. Each handler follows the same chain. First it checks the turn, any earlier write
' this turn, the right-button flag, the directed state and the announcement. It then scores the
' cell from the dice Tags and rebuilds the section, column and grand totals. Finally it marks the
' cell directed, counts down BrPoteza and passes the turn to the other player. The form-level
' flags Upisano, Dirigovano, Najava and RightButton, and the texts of lBacanje and lNajava, decide
' whether a click may write, and on any runtime error the ERR1 block still does the directed
' marking and turn handover.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region " Player1 "
    ''' <summary>
    ''' Scores the threes cell from the held dice and closes player one's turn. A click is refused
    ''' with a message unless player one is on turn, nothing has been written yet, and either the
    ''' first throw is active or this cell is the announced one.
    ''' </summary>
    Private Sub lN3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN3.Click
        On Error GoTo ERR1
        ' pct1 being visible marks player one's turn; the handover at the end hides it and shows
        ' pct2.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' A pending right-button flag swallows this one click and is cleared, so the next click is
        ' processed normally.
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If


        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Without an announcement the cell is writable only while lBacanje shows "1"; with one,
        ' lNajava must name this cell.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True And lNajava.Text <> "3" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' When some die is held, ctr keeps its default value, which is not MsgBoxResult.No, so the
        ' write goes ahead without asking.
        Dim ctr As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ctr = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ctr = MsgBoxResult.No Then Exit Sub
            Dim sTag As String
            sTag = "3"
            With lN3
                ' A filled cell is never overwritten; an empty one starts from "0" so the CInt
                ' additions below have a number to add to.
                If .Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                Else
                    .Text = "0"
                End If
                ' Each die whose Tag equals "3" adds 3, e.g. Tags 3, 3, 5, 3 and empty give 9;
                ' other Tags add nothing.
                If l1.Tag = sTag Then
                    .Text = CInt(.Text) + CInt(sTag)
                End If
                If l2.Tag = sTag Then
                    .Text = CInt(.Text) + CInt(sTag)
                End If
                If l3.Tag = sTag Then
                    .Text = CInt(.Text) + CInt(sTag)
                End If
                If l4.Tag = sTag Then
                    .Text = CInt(.Text) + CInt(sTag)
                End If
                If l5.Tag = sTag Then
                    .Text = CInt(.Text) + CInt(sTag)
                End If
                SetColor(lN3, "3")
            End With
            ' The number-section total is rebuilt from scratch over lN1 to lN6, skipping empty
            ' cells, so it is correct whichever cell was just written.
            lZN.Text = "0"
            If lN1.Text <> "" Then
                lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
            End If
            If lN2.Text <> "" Then
                lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
            End If
            If lN3.Text <> "" Then
                lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
            End If
            If lN4.Text <> "" Then
                lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
            End If
            If lN5.Text <> "" Then
                lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
            End If
            If lN6.Text <> "" Then
                lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
            End If
            ' The 30-point bonus applies only once all six number cells are filled and their sum
            ' reaches 60, e.g. 62 becomes 92; a partly filled section gets no bonus even above 60.
            If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
                If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
            End If

            ' lZbir1 sums this column's section totals and lZBIR adds the three column sums; every
            ' label read here must hold numeric text, since CInt on an empty string raises and
            ' jumps to ERR1.
            lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
            lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


            'dirigovana

            l1DR3.Text = "D"
            ' While Dirigovano stays True, the guard at the top rejects further writes;
            ' lDirigovana records which cell was directed.
            Dirigovano = True
            lDirigovana.Text = "3"
            l1DR3.ForeColor = Drawing.Color.Red
            FlashControl(Nothing)
            sndPlay("dirig.wav")
            ' BrPoteza counts the remaining moves; reaching zero ends the game with both players'
            ' totals and skips everything below, including the handover.
            BrPoteza -= 1
            If BrPoteza = 0 Then
                GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
                Exit Sub
            End If
            ' AddPotez4 receives the form, the clicked cell and the updated total labels, and is
            ' reached only while moves remain.
            Call AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
            
        ' Throw counters are zeroed and both throw buttons re-enabled so the next player can roll.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        'najava
        Najava = False
        lNajava.Text = "Nema"
        'upisano--polja preko
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = 1
        ' Swapping pct1 and pct2 passes the turn; with pct1 hidden, the first guard refuses player
        ' one's clicks.
        pct1.Visible = False
        pct2.Visible = True
        ' The dice labels lose their text, Tag and image so no held die carries into the other
        ' player's turn.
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
ERR1:
        ' After any runtime error the message is shown, and the same directed marking, move
        ' countdown and turn handover still run, so the turn does not stay with player one.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        
        ' dirigovana
        l1DR3.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "3"
        l1DR3.ForeColor = Drawing.Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        'najava
        Najava = False
        lNajava.Text = "Nema"
        'upisano--polja preko
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = 1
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


        ' On the error path the cell is set to "0", replacing whatever partial value it held with
        ' a zero score.
        lN3.Text = "0"
        Exit Sub
    End Sub
    ''' <summary>
    ''' Same flow as the threes handler, for the fours cell. It needs lNajava to be "4" when
    ''' announced, scores 4 per die Tagged "4", and marks l1DR4 and lDirigovana with "4".
    ''' </summary>
    Private Sub lN4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lN4.Click
        On Error GoTo ERR1
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If RightButton = True Then
            RightButton = False
            Exit Sub
        End If


        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = True And lNajava.Text <> "4" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim ctr As MsgBoxResult
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ctr = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If ctr = MsgBoxResult.No Then Exit Sub
        Dim sTag As String
        sTag = "4"
        With lN4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If
            ' E.g. Tags 4, 4, 4, 4 and 2 give 16.
            If l1.Tag = sTag Then
                .Text = CInt(.Text) + CInt(sTag)
            End If
            If l2.Tag = sTag Then
                .Text = CInt(.Text) + CInt(sTag)
            End If
            If l3.Tag = sTag Then
                .Text = CInt(.Text) + CInt(sTag)
            End If
            If l4.Tag = sTag Then
                .Text = CInt(.Text) + CInt(sTag)
            End If
            If l5.Tag = sTag Then
                .Text = CInt(.Text) + CInt(sTag)
            End If
            SetColor(lN4, "4")
        End With
        lZN.Text = "0"
        If lN1.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN1.Text)
        End If
        If lN2.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN2.Text)
        End If
        If lN3.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN3.Text)
        End If
        If lN4.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN4.Text)
        End If
        If lN5.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN5.Text)
        End If
        If lN6.Text <> "" Then
            lZN.Text = CInt(lZN.Text) + CInt(lN6.Text)
        End If
        If lN1.Text <> "" And lN2.Text <> "" And lN3.Text <> "" And lN4.Text <> "" And lN5.Text <> "" And lN6.Text <> "" Then
            ' Same bonus rule: with all six cells filled, a sum of 58 stays 58, while 60 becomes
            ' 90.
            If CInt(lZN.Text) >= 60 Then lZN.Text = CInt(lZN.Text) + 30
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)


        'dirigovana

        l1DR4.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "4"
        l1DR4.ForeColor = Drawing.Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        ' When this reaches zero, GameOver4 gets player one's total and name, then player two's,
        ' and the handover is skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        'najava
        Najava = False
        lNajava.Text = "Nema"
        'upisano--polja preko
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = 1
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
ERR1:
        ' The error path mirrors the threes handler: directed marking, countdown and handover.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        ' dirigovana
        l1DR4.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "4"
        l1DR4.ForeColor = Drawing.Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")
        BrPoteza -= 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        Call AddPotez4(Me, sender, lZN, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)


        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        'najava
        Najava = False
        lNajava.Text = "Nema"
        'upisano--polja preko
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = 1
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


        ' As in the threes handler, the error path leaves the fours cell at zero.
        lN4.Text = "0"
        Exit Sub
    End Sub
#End Region

End Class
