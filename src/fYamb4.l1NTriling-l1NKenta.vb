' Handles clicks on the Triling and Kenta cells of the l1 column of fYamb4, which only accept
' input while pct2 is visible. Each handler runs the same chain of guards: turn, Upisano,
' RightButton, Dirigovano, Najava with lBacanje, filled cell and dice selection. It then scores
' the dice held in the Tag of l1 to l5, adds the score to l1Z3N and recomputes l1Zbir3 and l1ZBIR.
' Afterwards it sets Dirigovano and the matching D label and decrements BrPoteza. At zero it ends
' the game through GameOver4; otherwise it records the move with AddPotez4 and resets the dice so
' pct1's side plays next, and the On Error handler repeats these end-of-turn steps so an error
' still uses up the move.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Guards run in order and each failing one exits before any state changes; only when all pass
    ''' is the cell scored.
    ''' </summary>
    Private Sub l1NTriling_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1NTriling.Click
        On Error GoTo n

        Dim mt As MsgBoxResult

        ' pct2 being visible marks this column's player as the one on turn; otherwise the click is
        ' refused with a warning.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

            Exit Sub

        End If

        ' RightButton is consumed by one click: it is cleared and the click ignored, so the next
        ' click is handled normally.
        If RightButton = True Then

            RightButton = False

            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        ' Without Najava a write is accepted only when lBacanje.Text is "1"; with lBacanje at "2"
        ' and no Najava, for example, the click is refused.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        ' With Najava set, only the cell whose name matches lNajava.Text may be written.
        If Najava = True And lNajava.Text <> "Triling" Then

            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If l1NTriling.Text <> "" Then

            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        ' The question is asked only when no die has a Tag; when it isn't asked, mt keeps its
        ' default value, which is not No, so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then

            mt = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly)
        End If

        If mt = MsgBoxResult.No Then
            Exit Sub
        End If

        ' The score is written first because the column sums below read it back from the cell
        ' text.
        l1NTriling.Text = ScoreTriling(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1NTriling, "Triling")
        'Kalkulacija zbira uspravo
        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NTriling.Text)
        ' l1Z3N has just been raised by the cell score, e.g. 10 plus a Triling of 23 gives 33;
        ' l1Zbir3 sums eight block labels and l1ZBIR adds the three Zbir totals, so non-numeric
        ' text in any of them makes CInt fail and jumps to n.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        'Kalkulacija zbira
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' Setting Dirigovano makes both handlers refuse later clicks while it stays True, and
        ' lDirigovana records which cell holds it.
        lDRTriling.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Triling"
        lDRTriling.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        ' BrPoteza counts remaining moves; from 1 it reaches 0, GameOver4 receives both totals and
        ' player names, and the handler exits before AddPotez4 and the reset.
        BrPoteza = BrPoteza - 1

        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        ' The move is recorded only when the game goes on.
        Call AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        ' Upisano True refuses a second write while it stays set; the throw counters and Najava
        ' are cleared for the next turn.
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

        ' Swapping pct2 and pct1 hands the turn to the other side, so this handler's first guard
        ' now refuses clicks.
        pct2.Visible = False
        pct1.Visible = True

        ' Dice text, Tag and image are cleared so the next scoring finds no held dice.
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
        ' After the decrement, BrPoteza at 2 with CheckDirigovana True gives the turn straight
        ' back to this side, with a notice.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
        Exit Sub
' Any runtime error in the steps above, such as CInt on non-numeric text, lands here; the error
' text is shown and the turn is still completed, so the move is used up.
n:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        lDRTriling.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Triling"
        lDRTriling.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        Call AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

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
        ' The cell ends with "0", so the filled-cell guard refuses it from now on.
        l1NTriling.Text = "0"

        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then

                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard chain and end-of-turn steps as the Triling handler, applied to the Kenta cell and
    ''' lDRKenta.
    ''' </summary>
    Private Sub l1NKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1NKenta.Click
        On Error GoTo n

        Dim mt As MsgBoxResult

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

            Exit Sub

        End If

        If RightButton = True Then

            RightButton = False

            Exit Sub
        End If

        If Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        If Najava = True And lNajava.Text <> "Kenta" Then

            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If l1NKenta.Text <> "" Then

            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)

            Exit Sub
        End If

        ' Unlike Triling, Kenta asks when any one of the five dice has no Tag, so four held dice
        ' still prompt.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then

            mt = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo + MsgBoxStyle.OkOnly)

        End If

        If mt = MsgBoxResult.No Then

            Exit Sub
        End If
        ' ScoreKenta also receives lBacanje.Text, so the throw count is passed into scoring, which
        ' ScoreTriling does not get.
        l1NKenta.Text = ScoreKenta(lBacanje.Text, l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        SetColor(l1NKenta, "Kenta")
        'Kalkulacija zbira uspravo
        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NKenta.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        'Kalkulacija zbira
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        lDRKenta.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Kenta"
        lDRKenta.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        Call AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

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
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
        Exit Sub
' The error path mirrors Triling: the turn is completed and the Kenta cell is set to "0" at the
' end.
n:
        MsgBox(Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        lDRKenta.Text = "D"
        Dirigovano = True
        lDirigovana.Text = "Kenta"
        lDRKenta.ForeColor = Color.Red
        FlashControl(Nothing)
        sndPlay("dirig.wav")

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        Call AddPotez4(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Najava = False
        lNajava.Text = "Nema"
        Upisano = True
        OcistiSvaPolja()
        bVecSeMenja = True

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

        l1NKenta.Text = "0"
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub
End Class
