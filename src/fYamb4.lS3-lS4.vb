' Handles clicks on two score cells of a game form, writing the current player's points for face
' value 3 or 4 into the clicked cell. Each handler first refuses the click with a message when it
' is not this player's turn, a write was already made, an announced or directed mode is active, or
' the cell is filled. It then adds up the matching tagged values and rebuilds the section total
' with its bonus, the column total and the grand total. Next it decrements the shared BrPoteza
' counter, ending the game through GameOver4 at zero. Otherwise it logs the move with AddPotez4
' and passes the turn by swapping pct1 and pct2 and resetting rolls, selections and images.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the cell for face value 3. Each guard shows a message and leaves without changing any
    ''' state, so a refused click uses up no move.
    ''' </summary>
    Private Sub lS3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS3.Click
        ' A runtime error, such as CInt on non-numeric label text, jumps to Err_, which still ends
        ' the turn.
        On Error GoTo Err_

        ' A visible pct1 means this player is on turn; the hand-off below hides it.
        If pct1.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set at the end of a successful write and blocks a second write in the same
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

        Dim vbRez As MsgBoxResult

        ' The user is asked only when all five Tags are empty. Otherwise vbRez keeps its default
        ' 0, which is not MsgBoxResult.No, so the code goes on.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            vbRez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If vbRez = MsgBoxResult.No Then Exit Sub

        ' The face value is kept as a string so it can be compared with each Tag and converted
        ' with CInt when added.
        Dim vSabrano As String = "3"

        With lS3
            ' The filled check runs after the confirm prompt, so clicking a filled cell may still
            ' show the prompt first.
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            ' Each Tag equal to "3" adds 3. For Tags 3, 3, 5, 3 and empty the cell gets 9. With no
            ' match it stays "0", which still counts as filled.
            .Text = "0"
            If l1.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l2.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l3.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l4.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l5.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            SetColor(lS3, "3")
        End With
        ' The section total is rebuilt from every filled cell lS1 to lS6, so the order in which
        ' cells are filled does not matter.
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        ' The 30-point bonus applies only when all six cells hold text and their sum is at least
        ' 60. For 3, 8, 12, 16, 15 and 18, the sum of 72 becomes 102.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt((lZS.Text)) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If

        ' All eight totals must hold numeric text here, or CInt raises an error and control goes
        ' to Err_.
        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt((lZSN.Text)) + CInt(lZN.Text)

        ' The grand total adds the three column totals; GameOver4 compares it with l1ZBIR.
        lZBIR.Text = CInt((lZbir1.Text)) + CInt((lZbir2.Text)) + CInt((lZbir3.Text))


        ' BrPoteza counts the remaining writes. Reaching 0 ends the game and skips the move log
        ' and hand-off below.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' Logs the move, passing the clicked cell as sender along with the three totals just
        ' recomputed.
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

        ' The roll counters and both roll buttons are reset so the next side starts a fresh turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0

        cBacaj.Enabled = True
        cBacaj1.Enabled = True

        Upisano = True
        OcistiSvaPolja()

        bVecSeMenja = True
        ' Swapping pct1 and pct2 passes the turn; after this the first guard refuses further
        ' clicks here.
        pct1.Visible = False
        pct2.Visible = True

        ' Clearing the texts and tags of l1 to l5 keeps the next scoring from reading a stale
        ' selection.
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
' Repeats the turn-ending steps, so an error still uses up the move and passes the turn. The
' totals are not rebuilt on this path.
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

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

        ' Writes 0 into the cell after the hand-off, so later clicks on it stop at the filled
        ' check.
        lS3.Text = "0"

    End Sub

    ''' <summary>
    ''' Same flow as lS3_Click with face value 4. A change to the scoring or the hand-off has to be
    ''' made in both handlers.
    ''' </summary>
    Private Sub lS4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lS4.Click
        On Error GoTo Err_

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

        Dim vbRez As MsgBoxResult

        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            vbRez = MsgBox("Niste izabrali nijednu kockicu!" & vbNewLine & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If vbRez = MsgBoxResult.No Then Exit Sub

        ' For Tags 4, 4, 4, 2 and 6 the cell gets 12.
        Dim vSabrano As String = "4"

        With lS4
            If .Text <> "" Then MsgBox("Polje je popunjeno!", MsgBoxStyle.Information) : Exit Sub
            .Text = "0"
            If l1.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l2.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l3.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l4.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            If l5.Tag = vSabrano Then
                .Text = CInt(.Text) + CInt(vSabrano)
            End If
            SetColor(lS4, "4")
        End With
        lZS.Text = "0"
        If lS1.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS1.Text)
        If lS2.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS2.Text)
        If lS3.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS3.Text)
        If lS4.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS4.Text)
        If lS5.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS5.Text)
        If lS6.Text <> "" Then lZS.Text = CInt(lZS.Text) + CInt(lS6.Text)
        ' Same bonus rule: all six cells filled and a sum of at least 60 adds 30.
        If lS1.Text <> "" And lS2.Text <> "" And lS3.Text <> "" And lS4.Text <> "" And lS5.Text <> "" And lS6.Text <> "" Then
            If CInt((lZS.Text)) >= 60 Then
                lZS.Text = CInt(lZS.Text) + 30
            End If
        End If

        lZbir1.Text = CInt(lZD.Text) + CInt(lZS.Text) + CInt(lZGD.Text) + CInt(lZDG.Text) + CInt(lZG.Text) + CInt(lZR.Text) + CInt((lZSN.Text)) + CInt(lZN.Text)

        lZBIR.Text = CInt((lZbir1.Text)) + CInt((lZbir2.Text)) + CInt((lZbir3.Text))

        ' The decrement comes after all totals are written, so GameOver4 receives the final grand
        ' total.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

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
' Mirrors the error path of the 3 handler and ends by writing 0 into lS4.
Err_:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, lZS, lZbir1, lZBIR, False, True, Nothing, Nothing, "0", True)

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

        lS4.Text = "0"

    End Sub

End Class
