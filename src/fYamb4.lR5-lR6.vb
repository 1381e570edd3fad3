' Handles clicks on the fives and sixes fields of the R column for the player whose turn marker
' pct1 is shown. Each handler rejects the click unless four conditions hold: it is that player's
' turn, nothing was written yet this turn, the Najava and Dirigovano flags are off, and the throw
' count allows it. It then scores the matching held dice from the l1–l5 Tags and rebuilds the R
' column total with its bonus and the lZbir1 and lZBIR sums. Finally it counts down BrPoteza and
' either ends the game through GameOver4 or logs the move with AddPotez4 and hands the turn to the
' other player, resetting the shared dice controls.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region " 1 " ' 1
    ''' <summary>
    ''' Scores the held fives into lR5; a hidden pct1 means it is not this player's turn, and this
    ''' handler hides pct1 itself once the write is done.
    ''' </summary>
    Private Sub lR5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR5.Click
        ' Odgovor stays at its default 0 unless the no-dice prompt is shown, and 0 is not
        ' MsgBoxResult.No, so the write goes ahead whenever at least one die is held.
        Dim Odgovor As MsgBoxResult
        ' Any runtime error, such as CInt on an empty or non-numeric label, jumps to X, which
        ' still ends the turn.
        On Error GoTo X
        '-----------------------------------------------------------
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '-----------------------------------------------------------
        If Upisano = True Then
            ' Upisano is set true at the end of every accepted write, so this guard stops a second
            ' write in the same turn.
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        ' Najava and Dirigovano each block this field while set.
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' While more than two moves remain, a write is accepted only right after the first throw
        ' (lBacanje "1"); with BrPoteza at 2 or less this check is skipped, and the zeroing rule
        ' below applies instead.
        If lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The Tags hold the face values of the dice the player picked; with all five empty the
        ' player may still write, which scores 0.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' nije izabrao ni jednu kockicu
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & ControlChars.CrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim Sbr As String
        Sbr = "5"
        With lR5
            ' A non-empty Text marks a used field, so each field is written once; empty Text is
            ' also what the column total treats as unused.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starting at "0" gives the CInt additions a number to add to and leaves 0 when no
            ' held die matches.
            .Text = "0"
            ' Each held die showing five adds 5: Tags 5,5,2,5,6 give 15, and dice with other Tags
            ' add nothing.
            If l1.Tag = Sbr Then ' ako je prva kockica br 5
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l2.Tag = Sbr Then ' ako je druga kockica br 5
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l3.Tag = Sbr Then ' ako je treća kockica br 5
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l4.Tag = Sbr Then ' ako je četvrta kockica br 5
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l5.Tag = Sbr Then ' ako je peta kockica br 5
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            ' With exactly two moves left, a write after any throw other than the first is
            ' recorded as 0: BrPoteza 2 and lBacanje "3" give 0 whatever the dice.
            If BrPoteza = 2 And lBacanje.Text <> "1" Then
                .Text = "0"
            End If
            'Setujem boju polja
            SetColor(lR5, "5")
        End With
        '-----------------------------------------------------
        lZR.Text = "0"
        ' The R column total is rebuilt from scratch on each write, adding only filled fields, so
        ' the order in which fields are written does not matter.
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
        ' The 30-point bonus is added only when all six fields are filled and their sum is at
        ' least 60: 62 becomes 92, while 59 stays 59, and an incomplete column never gets it.
        If lR1.Text <> "" And lR2.Text <> "" And lR3.Text <> "" And lR4.Text <> "" And lR5.Text <> "" And lR6.Text <> "" Then
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If
        '-----------------------------------------------------
        lZbir1.Text = (CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        '='----------------------------------------------------
        lZBIR.Text = (CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        '-----------------------------------------------------
        BrPoteza = BrPoteza - 1 ' smanjim preostale poteze
        ' lZbir1 adds the eight column totals and lZBIR adds the three section sums, so each of
        ' those labels must already hold a number, or CInt raises an error that goes to X.
        If BrPoteza = 0 Then
            ' zavrsio igru
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        ' Reaching here means moves remain, because the final write jumps to GameOver4 and returns
        ' with no sound, no AddPotez4 entry and no player switch.
        sndPlay("upis.wav")
        'Dodajem u null array
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        '-----------------------------------------------------------
        lBacanje2.Text = 0
        ' Resetting both throw counters to 0 and enabling both throw buttons prepares throwing for
        ' the next turn.
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' With Upisano true, the guard at the top rejects any further write this turn.
        Upisano = True
        'briši ostatak
        OcistiSvaPolja()
        ' isključio upsijana komp
        bVecSeMenja = True
        '------------------------------------------------------------
        ' menja igrače
        pct1.Visible = False
        pct2.Visible = True
        ' Clearing Text, Tag and Image of all five dice and setting lBacanje to "0" means the next
        ' turn starts with no held dice and no throws; lNajava shows "Nema" again.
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
        ' The normal path ends here, so the block below runs only after a jump to X.
        Exit Sub
        '-------------------------------------------------------------
X:      MsgBox(Err().Description, MsgBoxStyle.Critical)
        '-------------------------------------------------------------
        BrPoteza = BrPoteza - 1 ' smanjim preostale poteze
        ' After showing the error, the handler still counts the move down and runs the same
        ' game-over check, logging and player switch as the normal path, so the turn passes on
        ' even when the write failed.
        If BrPoteza = 0 Then
            ' zavrsio igru
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        'Dodajem u null array
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        '-----------------------------------------------------------
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        'briši ostatak
        OcistiSvaPolja()
        ' isključio upsijana komp
        bVecSeMenja = True
        '------------------------------------------------------------
        ' menja igrače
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
        ' lR5 is set to "0" last, after the totals and the AddPotez4 entry were produced, so the
        ' field counts as used for later checks and later column totals; this step is skipped when
        ' the move ended the game.
        lR5.Text = "0"
    End Sub
#End Region '+ 1 '+ 1
#Region " 6 " ' 6
    ''' <summary>
    ''' Follows exactly the steps of lR5_Click, counting sixes into lR6 instead of fives.
    ''' </summary>
    Private Sub lR6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lR6.Click
        Dim Odgovor As MsgBoxResult
        On Error GoTo X
        '-----------------------------------------------------------
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        '-----------------------------------------------------------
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
        If lBacanje.Text <> "1" And BrPoteza > 2 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' nije izabrao ni jednu kockicu
            Odgovor = MsgBox("Niste izabrali nijednu kockicu!" & ControlChars.CrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If Odgovor = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim Sbr As String
        Sbr = "6"
        With lR6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            ' Each held die showing six adds 6: Tags 6,6,6,1,6 give 24.
            If l1.Tag = Sbr Then ' ako je prva kockica br 6
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l2.Tag = Sbr Then ' ako je druga kockica br 6
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l3.Tag = Sbr Then ' ako je treća kockica br 6
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l4.Tag = Sbr Then ' ako je četvrta kockica br 6
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            If l5.Tag = Sbr Then ' ako je peta kockica br 6
                .Text = CInt(.Text) + CInt(Sbr)
            End If
            ' As with fives, two moves left and a throw other than the first force the score to 0.
            If BrPoteza = 2 And lBacanje.Text <> "1" Then
                .Text = "0"
            End If
            'Setujem boju polja
            SetColor(lR6, "6")
        End With
        '-----------------------------------------------------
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
            ' Sixes often decide the bonus: if lR1 to lR5 already sum to 36, writing 24 here
            ' reaches 60 and the column total becomes 90.
            If CInt(lZR.Text) >= 60 Then lZR.Text = CInt(lZR.Text) + 30
        End If
        '-----------------------------------------------------
        lZbir1.Text = (CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text))
        '='----------------------------------------------------
        lZBIR.Text = (CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text))
        '-----------------------------------------------------
        BrPoteza = BrPoteza - 1 ' smanjim preostale poteze
        If BrPoteza = 0 Then
            ' zavrsio igru
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        'Dodajem u null array
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        '-----------------------------------------------------------
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        'briši ostatak
        OcistiSvaPolja()
        ' isključio upsijana komp
        bVecSeMenja = True
        '------------------------------------------------------------
        ' menja igrače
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
        '-------------------------------------------------------------
X:      MsgBox(Err().Description, MsgBoxStyle.Critical)
        '-------------------------------------------------------------
        BrPoteza = BrPoteza - 1 ' smanjim preostale poteze
        If BrPoteza = 0 Then
            ' zavrsio igru
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        'Dodajem u null array
        AddPotez4(Me, sender, lZR, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)
        '-----------------------------------------------------------
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        'briši ostatak
        OcistiSvaPolja()
        ' isključio upsijana komp
        bVecSeMenja = True
        '------------------------------------------------------------
        ' menja igrače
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
        ' As in the fives handler, an error still ends the turn and marks lR6 with 0 unless the
        ' game just ended.
        lR6.Text = "0"
    End Sub
#End Region '+ 6 '+ 6
End Class
