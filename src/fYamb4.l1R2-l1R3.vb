' Handles clicks on the twos and threes cells of the first score column for the player whose turn
' indicator is pct2. Each handler checks the turn and move flags, then adds the cell's face value
' once for each die whose Tag matches it. It then rebuilds the column subtotal, applying the
' 60-point bonus, recomputes this player's grand totals and decrements BrPoteza. When BrPoteza
' reaches zero GameOver4 ends the game; otherwise AddPotez4 logs the move, the dice and throw
' state are reset and the turn passes to the pct1 side. Any runtime error jumps to Problem, which
' shows the error and still completes the move.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The guards run in order and each exits before the cell is touched, so a refused click
    ''' changes no flag or label.
    ''' </summary>
    Private Sub l1R2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R2.Click
ProveriGresku:
        ' From here on any runtime error goes to Problem instead of propagating, including a
        ' failed string-to-Integer conversion of an empty or non-numeric label.
        On Error GoTo Problem

        Dim tag As String

        ' pct2 being visible means this column's player is on turn.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set to True below after a write, and while it stays True every further write
        ' is refused.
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
        ' Writing needs lBacanje to read "1" unless BrPoteza is 1 or less. For example, BrPoteza 5
        ' with lBacanje "2" is refused, while BrPoteza 1 with "2" passes and is zeroed further
        ' down.
        If lBacanje.Text <> "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' With every die Tag empty the player may still confirm, and the cell then scores 0
        ' because no Tag can match.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim oRet As MsgBoxResult
            oRet = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If oRet = MsgBoxResult.No Then Exit Sub
        End If

        ' The face value is used both as the Tag to match and as the points added per match.
        tag = "2" 'IZMENI BR1

        With l1R2

            ' An occupied cell is never overwritten, and an empty one is seeded with "0" so the
            ' additions start from a number.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            ' With tag "2" and Tags "2","5","2","2","" on l1..l5, the cell becomes 0+2+2+2 = 6.
            If l1.Tag = tag Then 'l1
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l2.Tag = tag Then 'l2
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l3.Tag = tag Then 'l3
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l4.Tag = tag Then 'l4
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l5.Tag = tag Then 'l5
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            ' On the last move, a write that passed the guard without lBacanje being "1" scores 0,
            ' whatever the dice matched.
            If BrPoteza = 1 And lBacanje.Text <> "1" Then
                .Text = "0"
            End If

            SetColor(l1R2, "2") 'IZMENI BR2

        End With


        ' The subtotal is rebuilt from all six cells and skips empty ones, so it is correct
        ' whichever cell was written.
        l1ZR.Text = "0"
        If l1R1.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R1.Text, Integer), String)
        If l1R2.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R2.Text, Integer), String)
        If l1R3.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R3.Text, Integer), String)
        If l1R4.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R4.Text, Integer), String)
        If l1R5.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R5.Text, Integer), String)
        If l1R6.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R6.Text, Integer), String)
        ' The bonus applies only once all six cells are filled. Cells 3,8,12,16,10,18 sum to 67,
        ' which is at least 60, so l1ZR becomes 97; a sum of 59 stays 59.
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            If CType(l1ZR.Text, Integer) >= 60 Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + 30, String)
        End If
        ' l1Zbir1 adds the eight column subtotals and l1ZBIR adds the three Zbir sections; each of
        ' these labels must hold an integer, or control goes to Problem.
        l1Zbir1.Text = CType(CType(l1ZD.Text, Integer) + CType(l1ZS.Text, Integer) + CType(l1ZGD.Text, Integer) + CType(l1ZDG.Text, Integer) + CType(l1ZG.Text, Integer) + CType(l1ZR.Text, Integer) + CType(l1ZSN.Text, Integer) + CType(l1ZN.Text, Integer), String)
        l1ZBIR.Text = CType(CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer), String)
        ' Each write uses up one move, and when the count reaches 0 the game ends.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            ' GameOver4 receives lZBIR and l1ZBIR as the two totals, each paired with a player
            ' name, and the per-turn reset below is skipped.
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

            ' Assigning the number 0 to Text works because Option Strict is Off and yields "0".
            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True


            ' Setting Upisano before handing over keeps later clicks on this column rejected by
            ' the guard above.
            Upisano = True
            OcistiSvaPolja()


            bVecSeMenja = True 'nova verzija upisa!

            ' The turn passes by swapping which indicator is visible, which is the value the first
            ' guard reads.
            pct2.Visible = False
            pct1.Visible = True

            lBacanje.Tag = ""

            ' Clearing both Text and Tag of every die removes the selection, so the next write
            ' cannot count stale dice.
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

            ' After the decrement, if BrPoteza is 2 and CheckDirigovana returns True, the turn
            ' goes straight back to this player, undoing the swap above.
            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' On an error the message is shown and the move is still consumed, with the same end-of-game check
' and turn handover as the normal path.
Problem:

        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' The subtotals are not recomputed on this path, so they keep the values reached before
        ' the error.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        bVecSeMenja = True 'nova verzija upisa!

        pct2.Visible = False
        pct1.Visible = True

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

        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If

        ' The error path ends with the cell showing "0", so it counts as filled. This line is not
        ' reached when the game ended above.
        l1R2.Text = "0"
    End Sub

    ''' <summary>
    ''' Same flow as l1R2_Click, but for the threes cell; tag and the SetColor argument must both
    ''' equal this cell's face value.
    ''' </summary>
    Private Sub l1R3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1R3.Click
ProveriGresku:
        On Error GoTo Problem

        Dim tag As String

        If pct2.Visible = False Then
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
        If lBacanje.Text <> "1" And BrPoteza > 1 Then
            MsgBox("Možete upisati samo posle prvog bacanja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            Dim oRet As MsgBoxResult
            oRet = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
            If oRet = MsgBoxResult.No Then Exit Sub
        End If

        ' For example, Tags "3","3","1","3","6" give 3+3+3 = 9.
        tag = "3" 'IZMENI BR1

        With l1R3

            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
            End If

            If l1.Tag = tag Then 'l1
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l2.Tag = tag Then 'l2
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l3.Tag = tag Then 'l3
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l4.Tag = tag Then 'l4
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If l5.Tag = tag Then 'l5
                .Text = CType(CType(.Text, Integer) + CType(tag, Integer), String)
            End If

            If BrPoteza = 1 And lBacanje.Text <> "1" Then
                .Text = "0"
            End If

            ' SetColor is called only after the cell's score is final, including the last-move
            ' zeroing.
            SetColor(l1R3, "3") 'IZMENI BR2

        End With


        ' Any of the six cells may have changed, so the subtotal and its 30-point bonus are
        ' rebuilt exactly as in l1R2_Click.
        l1ZR.Text = "0"
        If l1R1.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R1.Text, Integer), String)
        If l1R2.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R2.Text, Integer), String)
        If l1R3.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R3.Text, Integer), String)
        If l1R4.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R4.Text, Integer), String)
        If l1R5.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R5.Text, Integer), String)
        If l1R6.Text <> "" Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + CType(l1R6.Text, Integer), String)
        If l1R1.Text <> "" And l1R2.Text <> "" And l1R3.Text <> "" And l1R4.Text <> "" And l1R5.Text <> "" And l1R6.Text <> "" Then
            If CType(l1ZR.Text, Integer) >= 60 Then l1ZR.Text = CType(CType(l1ZR.Text, Integer) + 30, String)
        End If
        l1Zbir1.Text = CType(CType(l1ZD.Text, Integer) + CType(l1ZS.Text, Integer) + CType(l1ZGD.Text, Integer) + CType(l1ZDG.Text, Integer) + CType(l1ZG.Text, Integer) + CType(l1ZR.Text, Integer) + CType(l1ZSN.Text, Integer) + CType(l1ZN.Text, Integer), String)
        l1ZBIR.Text = CType(CType(l1Zbir1.Text, Integer) + CType(l1Zbir2.Text, Integer) + CType(l1Zbir3.Text, Integer), String)
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            ' This branch exits at once, so the turn reset never runs after the game has ended.
            Exit Sub
        Else
            sndPlay("upis.wav")
            AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

            lBacanje2.Text = 0
            lBacanje1.Text = 0

            cBacaj.Enabled = True
            cBacaj1.Enabled = True
            Upisano = True
            OcistiSvaPolja()

            bVecSeMenja = True 'nova verzija upisa!

            pct2.Visible = False
            pct1.Visible = True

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

            ' The same hand-back rule applies, checked only when the game continues.
            If BrPoteza = 2 AndAlso CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub

' Errors in this handler arrive here and still consume the move.
Problem:

        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CType(lZBIR.Text, Integer), lPlayer.Text, CType(l1ZBIR.Text, Integer), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")

        AddPotez4(Me, sender, l1ZR, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True
        OcistiSvaPolja()

        bVecSeMenja = True 'nova verzija upisa!

        pct2.Visible = False
        pct1.Visible = True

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

        If BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If

        ' The threes cell is forced to "0", even if the error came after a score had already been
        ' written into it.
        l1R3.Text = "0"
    End Sub


End Class
