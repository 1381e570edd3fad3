' Holds the dice-rolling timer, menu handlers and the first two score-field clicks of a two-player
' game form. tMain re-rolls six values on every tick until tTick fires once, stops tMain and sets
' whether cBacaj may be pressed from the lBacanje text. A click on lD1 or lD2 checks the turn and
' entry flags, then scores the chosen dice against that field's number. It updates the column and
' grand totals, counts down BrPoteza and records the move through mPonistiUpis. It then passes the
' turn by swapping pct1 for pct2.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub tMain_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tMain.Tick
        ' Any runtime error skips the rest of the tick and shows only its message.
        On Error GoTo Err_Handler

        Dim r As Integer
        Dim r1 As New Random

        Do
            ' Random.Next excludes its upper bound, so each draw is 1 to 6.
            r = r1.Next(1, 7)
        Loop Until r <> 7
        ' These locals shadow the form's l1 to l6, so the code below reaches the form controls
        ' only through Me.
        Dim l1 As String = r

        Do
            r = r1.Next(1, 7)
        Loop Until r <> 7
        Dim l2 As String = r

        Do
            r = r1.Next(1, 7)
        Loop Until r <> 7
        Dim l3 As String = r

        Do
            r = r1.Next(1, 7)
        Loop Until r <> 7
        Dim l4 As String = r

        Do
            r = r1.Next(1, 7)
        Loop Until r <> 7
        Dim l5 As String = r

        Do
            r = r1.Next(1, 7)
        Loop Until r <> 7
        Dim l6 As String = r

        ' On the first throw, the five Me.l controls are emptied and Upisano is reset, which
        ' reopens writing for the new turn.
        If lBacanje.Text = "1" Then
            Me.l1.Text = ""
            Me.l1.Tag = ""
            Me.l1.Image = Nothing
            Me.l2.Text = ""
            Me.l2.Tag = ""
            Me.l2.Image = Nothing
            Me.l3.Text = ""
            Me.l3.Tag = ""
            Me.l3.Image = Nothing
            Me.l4.Text = ""
            Me.l4.Tag = ""
            Me.l4.Image = Nothing
            Me.l5.Text = ""
            Me.l5.Tag = ""
            Me.l5.Image = Nothing
            Upisano = False

            ' All six lB slots get new values on the first throw, so slots emptied by the previous
            ' turn are refilled.
            lB1.Tag = l1
            lB1.Text = lB1.Tag
            lB2.Tag = l2
            lB2.Text = lB2.Tag
            lB3.Tag = l3
            lB3.Text = lB3.Tag
            lB4.Tag = l4
            lB4.Text = lB4.Tag
            lB5.Tag = l5
            lB5.Text = lB5.Tag
            lB6.Tag = l6
            lB6.Text = lB6.Tag
        Else
            ' On later throws only slots whose Tag is non-empty are re-rolled; a slot with an
            ' empty Tag stays empty across throws.
            If lB1.Tag <> "" Then
                lB1.Tag = l1
                lB1.Text = lB1.Tag
            End If
            If lB2.Tag <> "" Then
                lB2.Tag = l2
                lB2.Text = lB2.Tag
            End If
            If lB3.Tag <> "" Then
                lB3.Tag = l3
                lB3.Text = lB3.Tag
            End If
            If lB4.Tag <> "" Then
                lB4.Tag = l4
                lB4.Text = lB4.Tag
            End If
            If lB5.Tag <> "" Then
                lB5.Tag = l5
                lB5.Text = lB5.Tag
            End If
            If lB6.Tag <> "" Then
                lB6.Tag = l6
                lB6.Text = lB6.Tag
            End If
        End If

        Exit Sub
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub
    Private Sub tTick_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tTick.Tick
        ' Ending the roll re-enables throwing and stops the tMain animation, so the values shown
        ' are those of tMain's last tick.
        cBacaj.Enabled = True
        tMain.Enabled = False

        ' Normally a third throw ends throwing for the turn.
        If Me.lBacanje.Text = "3" Then
            Me.cBacaj.Enabled = False
        End If

        ' When mMain.BrPoteza is below 3 the limit moves up. A value of "3" re-enables throwing,
        ' and "5" is where it is disabled. For example, with BrPoteza 2 and lBacanje "3", cBacaj
        ' stays enabled.
        If mMain.BrPoteza < 3 Then
            If Me.lBacanje.Text = "3" Then
                Me.cBacaj.Enabled = True
            End If
            If Me.lBacanje.Text = "5" Then
                Me.cBacaj.Enabled = False
            End If
        End If

        Cursor.Current = Cursors.Default
        ' Turning tTick off makes it fire once per roll.
        tTick.Enabled = False
    End Sub

    Private Sub IzlazToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IzlazTool1StripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub NovaIgraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovaIgraTool1StripMenuItem.Click
        Dim sAns As MsgBoxResult = MsgBox("Da li ste sigurni da želite novu igru?", MsgBoxStyle.YesNo)

        If sAns = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim frm As New fYamb2
        frm.Show()

        ' bPitaj is cleared before Close, so code that reads it while this form closes sees False.
        mMain.bPitaj = False
        Me.Close()
    End Sub

    Private Sub GlavniMeniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlavniMeniToolStripMenuItem.Click
        Dim sAns As MsgBoxResult = MsgBox("Da li ste sigurni da želite da izađete?", MsgBoxStyle.YesNo)

        If sAns = MsgBoxResult.No Then
            Exit Sub
        End If

        Dim frm As New fMain
        frm.Show()

        mMain.bPitaj = False
        Me.Close()
    End Sub
    Private Sub lD1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD1.Click
        On Error GoTo Err_handler
        Dim ans As MsgBoxResult
        ' When pct1 is hidden the turn belongs to the other player, and nothing is written.
        If Me.pct1.Visible = False Then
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

        ' ans keeps its default value 0 unless this prompt runs. So only an explicit No at the
        ' prompt cancels the entry, and scoring goes on with all five Tags empty.
        If Me.l1.Tag = "" And _
            Me.l2.Tag = "" And _
            Me.l3.Tag = "" And _
            Me.l4.Tag = "" And _
            Me.l5.Tag = "" Then
            ans = (MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
                         "Nastaviti?", MsgBoxStyle.YesNo))
        End If
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Brojevi is a string, so each Tag is compared as text to "1".
        Dim Brojevi As String = 1
        With lD1
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            ' Each matching die adds the field's number. Tags "1","1","4","","1" give 3.
            If Me.l1.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l2.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l3.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l4.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l5.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            SetColor(lD1, "1")
        End With

        ' lZD is rebuilt from every non-empty field in the column, not changed by the new value
        ' alone.
        lZD.Text = "0"
        If lD1.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD1.Text)
        If lD2.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD2.Text)
        If lD3.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD3.Text)
        If lD4.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD4.Text)
        If lD5.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD5.Text)
        If lD6.Text <> "" Then lZD.Text = CInt(lZD.Text) + CInt(lD6.Text)

        ' The column total adds into lZbir1, and the three sums feed lZBIR. CInt of an empty text
        ' raises an error here, which goes to Err_handler.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt(lZSN.Text) + CInt(lZN.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)

        ' When the count of remaining moves reaches zero, GameOver2 receives both players' totals.
        ' The sound, the move record and the turn switch are skipped.
        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, Me.lPlayer.Text, Me.l1ZBIR.Text, Me.lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' The arguments after lZBIR differ from those in lD2_Click: True, False, lZ2D, lZbir2 and
        ' lZ2D.Text here.
        mPonistiUpis.AddPotez2(Me, sender, lZD, lZbir1, lZBIR, True, False, lZ2D, lZbir2, lZ2D.Text, True)

        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True

        Upisano = True
        ' The turn ends by setting Upisano, clearing the selection and swapping the player
        ' markers.
        OcistiSvaPolja()

        Me.pct1.Visible = False
        Me.pct2.Visible = True
        ' Exit Sub keeps a successful entry from falling into the handler.
        Exit Sub
' After an error the message is shown and the same turn-ending steps still run, so a failed entry
' still uses up a move.
Err_handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, Me.lPlayer.Text, Me.l1ZBIR.Text, Me.lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZD, lZbir1, lZBIR, True, False, lZ2D, lZbir2, lZ2D.Text, True)

        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True

        Upisano = True
        OcistiSvaPolja()

        Me.pct1.Visible = False
        Me.pct2.Visible = True

        ' The field is forced to "0" so it counts as filled. This is not reached when BrPoteza
        ' hits zero, because the handler exits before this line.
        Me.lD1.Text = "0"
    End Sub
    Private Sub lD2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lD2.Click
        On Error GoTo Err_handler
        Dim ans As MsgBoxResult
        If Me.pct1.Visible = False Then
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

        ' Fields in this column must be filled in order, so lD2 is refused while lD1 is empty.
        If lD1.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Me.l1.Tag = "" And _
            Me.l2.Tag = "" And _
            Me.l3.Tag = "" And _
            Me.l4.Tag = "" And _
            Me.l5.Tag = "" Then
            ans = (MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & _
                         "Nastaviti?", MsgBoxStyle.YesNo))
        End If
        If ans = MsgBoxResult.No Then
            Exit Sub
        End If

        ' Same scoring as lD1_Click with "2": two matching dice give 4.
        Dim Brojevi As String = 2
        With lD2
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            .Text = "0"
            If Me.l1.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l2.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l3.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l4.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            If Me.l5.Tag = Brojevi Then .Text = CInt(.Text) + CInt(Brojevi)
            SetColor(lD2, "2")
        End With

        lZD.Text = "0"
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
            mMain.GameOver2(lZBIR.Text, Me.lPlayer.Text, Me.l1ZBIR.Text, Me.lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' This call passes False, True, Nothing, Nothing and "0" where lD1_Click passes lZ2D and
        ' its totals.
        mPonistiUpis.AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True

        Upisano = True
        OcistiSvaPolja()

        Me.pct1.Visible = False
        Me.pct2.Visible = True
        Exit Sub
Err_handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1
        If BrPoteza = 0 Then
            mMain.GameOver2(lZBIR.Text, Me.lPlayer.Text, Me.l1ZBIR.Text, Me.lPlayer2.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        mPonistiUpis.AddPotez2(Me, sender, lZD, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        Me.lBacanje.Text = 0
        Me.cBacaj.Enabled = True

        Upisano = True
        OcistiSvaPolja()

        Me.pct1.Visible = False
        Me.pct2.Visible = True

        ' As in lD1_Click, a failed entry leaves this field at "0" unless the game has just ended.
        Me.lD2.Text = "0"
    End Sub
End Class
