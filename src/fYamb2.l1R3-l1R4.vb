' Handles clicks on two scoring cells, l1R3 and l1R4, for the player whose turn is shown by pct2.
' Each handler runs the same guards against shared form state (Upisano, Najava, SlNajava and the
' throw counter in lBacanje), then fills its cell with the sum of the dice whose Tag matches the
' cell's face value. It then rebuilds the column subtotal l1ZR with its bonus and the player's
' totals, and counts down BrPoteza, ending the game through GameOver2 at zero. Otherwise it
' records the move with AddPotez2, resets the throw, clears the dice with OcistiSvaPolja and hands
' the turn to pct1.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1R3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R3.Click
        ' Any runtime error jumps to Err, which still uses up the move and passes the turn, so a
        ' failed write never leaves the same player able to write again.
        On Error GoTo Err
        Dim nR As MsgBoxResult
        Dim vrednost As String
        'Ima igrača?
        If pct2.Visible = False Then
            ' pct2 being visible marks this player's turn, and the handler swaps it to pct1 when
            ' done, so a second click after the switch stops here.
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Polje već odigrano?
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If

        'Polje Najavljeno?
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If

        'Prvo bacanje
        If lBacanje.Text <> "1" Then
            ' lBacanje holds the throw count; a write is allowed only when it reads exactly "1",
            ' and it is reset to 0 after the write.
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        End If

        'Kockice odigrane?
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ' nR keeps its default value unless this dialog is shown, so the check below exits
            ' only when the player explicitly answers No; when any die is selected the write goes
            ' ahead without asking.
            nR = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If nR = MsgBoxResult.No Then Exit Sub


        'Dodelite vrednost koja se upisuje ovde:
        vrednost = "3"
        With l1R3
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            ' Starting at "0" means a cell with no matching dice still counts as played with a
            ' zero score, so the filled-cell guard above blocks it on later clicks.
            .Text = "0"
            ' Each die whose Tag equals the face value adds that value; with tags 3, 3, 5, 3, 1
            ' the cell becomes 9.
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(l1R3, "3")
        End With
        'Zbir gornjeg dela
        l1ZR.Text = "0" 'Vraćamo na nulu zatim dodajemo
        ' The subtotal is rebuilt from all six cells instead of being incremented, so empty cells
        ' are skipped and no cell is counted twice.
        If l1R1.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If l1R2.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If l1R3.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If l1R4.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If l1R5.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If l1R6.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        'Provera da li je pun gornji deo boduje se sa 30 bodova
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            ' The 30-point bonus needs all six cells filled and a sum of at least 60: a sum of 63
            ' becomes 93, while 59 stays 59.
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If
        'Dodela zbira i ubacivanje sume u visinu bodova
        l1Zbir1.Text = (CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        ' l1Zbir1 adds the eight column subtotals, and l1ZBIR then adds the three partial sums, so
        ' each of these labels must hold numeric text or CInt raises an error.
        l1ZBIR.Text = (CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        'Brojač poteza
        BrPoteza -= 1
        ' When the last move is used up, GameOver2 receives both players' totals and names, and
        ' the handler exits before the sound, the move registration and the turn change.
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        'zvuk upisa
        sndPlay("upis.wav")
        'Registracija poteza
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        ' Resetting the throw to 0 and setting Upisano force a new throw sequence before the next
        ' write can happen.
        lBacanje.Text = 0 'Stavljamo prvo bacanje
        cBacaj.Enabled = True
        Upisano = True 'Odigrali smo 
        'Brišemo kockice
        OcistiSvaPolja()
        'promena igrača
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The error path repeats the end-of-move steps, so the move count, the history and the
        ' turn stay consistent even when the score could not be computed.
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        'zvuk upisa
        sndPlay("upis.wav")
        'Registracija poteza
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 'Stavljamo prvo bacanje
        cBacaj.Enabled = True
        Upisano = True 'Odigrali smo 
        'Brišemo kockice
        OcistiSvaPolja()
        'promena igrača
        pct2.Visible = False : pct1.Visible = True
        ' After an error the cell is forced to "0", which marks it as played; this line is not
        ' reached when the game ended just above.
        l1R3.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as the l1R3 handler, but it writes to l1R4 with face value 4.
    ''' </summary>
    Private Sub l1R4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R4.Click
        On Error GoTo Err
        Dim nR As MsgBoxResult
        Dim vrednost As String
        'Ima igrača?
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        'Polje već odigrano?
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Exit Sub
        End If

        'Polje Najavljeno?
        If Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
        End If

        'Prvo bacanje
        If lBacanje.Text <> "1" Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information) : Exit Sub
        End If

        'Kockice odigrane?
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            nR = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If nR = MsgBoxResult.No Then Exit Sub


        'Dodelite vrednost koja se upisuje ovde:
        vrednost = "4"
        With l1R4
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            End If
            .Text = "0"
            ' Only dice tagged 4 count, so tags 4, 4, 4, 2, 6 give 12.
            If l1.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l2.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l3.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l4.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            If l5.Tag = vrednost Then .Text = CInt(.Text) + CInt(vrednost)
            SetColor(l1R4, "4")
        End With
        'Zbir gornjeg dela
        l1ZR.Text = "0" 'Vraćamo na nulu zatim dodajemo
        If l1R1.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R1.Text)
        If l1R2.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R2.Text)
        If l1R3.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R3.Text)
        If l1R4.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R4.Text)
        If l1R5.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R5.Text)
        If l1R6.Text <> "" Then l1ZR.Text = CInt(l1ZR.Text) + CInt(l1R6.Text)
        'Provera da li je pun gornji deo boduje se sa 30 bodova
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            ' For example, cells of 3, 8, 12, 16, 20 and 24 sum to 83, which passes the threshold
            ' and becomes 113.
            If CInt(l1ZR.Text) >= 60 Then l1ZR.Text = CInt(l1ZR.Text) + 30
        End If
        'Dodela zbira i ubacivanje sume u visinu bodova
        l1Zbir1.Text = (CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        l1ZBIR.Text = (CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        'Brojač poteza
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        'zvuk upisa
        sndPlay("upis.wav")
        'Registracija poteza
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 'Stavljamo prvo bacanje
        cBacaj.Enabled = True
        Upisano = True 'Odigrali smo 
        'Brišemo kockice
        OcistiSvaPolja()
        'promena igrača
        pct2.Visible = False : pct1.Visible = True
        Exit Sub
Err:    MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text) : Exit Sub
        'zvuk upisa
        sndPlay("upis.wav")
        'Registracija poteza
        AddPotez2(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje.Text = 0 'Stavljamo prvo bacanje
        cBacaj.Enabled = True
        Upisano = True 'Odigrali smo 
        'Brišemo kockice
        OcistiSvaPolja()
        'promena igrača
        pct2.Visible = False : pct1.Visible = True
        ' As with l1R3, an error leaves l1R4 at "0" unless the error path ended the game first.
        l1R4.Text = "0"
    End Sub
End Class
