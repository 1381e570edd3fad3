' Handles the first player's clicks on three Kenta cells of the score sheet: the S column, the GD
' column and the DG column. Each handler runs the same checks, scores the cell with ScoreKenta
' from the throw count and the five dice tags, and re-adds the column, section and grand totals.
' It then counts down the shared BrPoteza move counter and ends the game through GameOver4 when it
' reaches zero. Otherwise it records the move with AddPotez4, resets the dice and throw state, and
' passes the turn by swapping pct2 for pct1. The handlers share the form-level flags Upisano,
' Najava, Dirigovano and bVecSeMenja, and all of them assume pct2 is showing while it is this
' player's turn.
Option Strict Off
Option Explicit On
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Scores the S-column Kenta cell; unlike the GD and DG handlers, it has no check that another
    ''' cell must be filled first.
    ''' </summary>
    Private Sub l1SKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1SKenta.Click
        ' A fresh MsgBoxResult is 0, not MsgBoxResult.No (7), so when no prompt is shown the later
        ' No test lets the entry go ahead.
        Dim Result As MsgBoxResult

        On Error GoTo Greska

        ' pct2 visible marks this player's turn; every successful entry hides it, so clicks are
        ' refused until the turn comes back.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' Upisano is set after each entry below, so a second click in the same turn is rejected
        ' here until the flag is cleared again.
        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' A non-empty cell already holds a score, including a "0" forced in by the error path.
        If CStr(l1SKenta.Text) <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Cells cannot be written freely while Najava or Dirigovano is set; each check rejects the
        ' click with its own message.
        If Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' An empty Tag means that die was not chosen. The player may still confirm and write the
        ' cell with partial dice.
        If l1.Tag = CStr("") Or l2.Tag = CStr("") Or l3.Tag = CStr("") Or l4.Tag = CStr("") Or l5.Tag = CStr("") Then
            Result = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If Result = MsgBoxResult.No Then Exit Sub

        ' The result depends on both the throw count in lBacanje and the chosen dice values, which
        ' are passed as strings.
        l1SKenta.Text = ScoreKenta(lBacanje.Text, CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))

        SetColor(l1SKenta, "Kenta")

        ' Keeps the running S-column total in the cell. For example, a total of 12 plus a cell
        ' score of 45 gives 57. CInt fails on a non-numeric Text and jumps to Greska.
        l1Z3S.Text = CInt(l1Z3S.Text) + CInt(l1SKenta.Text)

        ' Section three is rebuilt from all eight column totals rather than adjusted by the new
        ' score, so a change in any column shows up here.
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + _
                       CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + _
                       CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        ' The grand total is the sum of the three section sums, so it must be recomputed after
        ' l1Zbir3.
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the moves left in the game. On zero the game ends at once, with no
        ' sound, no AddPotez4 record and no reset of the dice or turn.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        ' The move is recorded with the S-column total and both sums so that AddPotez4 can work
        ' with the cells that changed.
        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        ' Resets both throw counters and re-enables both throw buttons for the next turn.
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Upisano = True

        OcistiSvaPolja()

        bVecSeMenja = True

        ' Passes the turn to the other player's indicator. The check at the top of this handler
        ' relies on this.
        pct2.Visible = False
        pct1.Visible = True

        ' Clears the dice values, faces and images, the throw count and the announcement label,
        ' and disables both choose buttons, so the next turn starts with no dice.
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

        'Ovo je na breme igraca da pita da li jos jedno da dirigira
        If BrPoteza = 2 Then
            ' When two moves are left and CheckDirigovana returns True, the indicators are swapped
            ' back so this same player moves again.
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' Any runtime error in the steps above lands here. The handler shows the error, then finishes the
' move exactly as the normal path does.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        ' Repeats the normal tail so the game still advances after an error: countdown, possible
        ' game over, recording, reset and turn change.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3S, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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

        'Ovo je na breme igraca da pita da li jos jedno da dirigira
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Forces the S cell to "0" after AddPotez4 has run. On the game-over branch the handler
        ' exits before this line.
        l1SKenta.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow as the S handler, but for the GD column, with one extra rule about which cell must
    ''' be filled first.
    ''' </summary>
    Private Sub l1GDKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1GDKenta.Click
        Dim Result As MsgBoxResult

        On Error GoTo Greska

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CStr(l1GDKenta.Text) <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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

        ' The GD Kenta cell may be written only after the GD Triling cell of the same column holds
        ' a value.
        If CStr(l1GDTriling.Text) = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = CStr("") Or l2.Tag = CStr("") Or l3.Tag = CStr("") Or l4.Tag = CStr("") Or l5.Tag = CStr("") Then
            Result = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If Result = MsgBoxResult.No Then Exit Sub

        l1GDKenta.Text = ScoreKenta(lBacanje.Text, CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))

        SetColor(l1GDKenta, "Kenta")

        ' Adds the new score to the GD column total. The section and grand totals below are then
        ' rebuilt from all the column totals.
        l1Z3GD.Text = CInt(l1Z3GD.Text) + CInt(l1GDKenta.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + _
                      CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + _
                      CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' This call passes the GD column total. Otherwise it matches the S handler's AddPotez4
        ' call.
        AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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

        'Ovo je na breme igraca da pita da li jos jedno da dirigira
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' Completes the move after an error in the same order as the normal path.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3GD, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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

        'Ovo je na breme igraca da pita da li jos jedno da dirigira
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' The GD cell is set to "0" only when the game has not just ended.
        l1GDKenta.Text = "0"
    End Sub
    ''' <summary>
    ''' Same flow for the DG column, whose prerequisite cell is DG Ful.
    ''' </summary>
    Private Sub l1DGKenta_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1DGKenta.Click
        Dim Result As MsgBoxResult

        On Error GoTo Greska

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If CStr(l1DGKenta.Text) <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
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

        ' The DG Kenta cell is refused until the DG Ful cell of the same column is filled.
        If CStr(l1DGFul.Text) = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1.Tag = CStr("") Or l2.Tag = CStr("") Or l3.Tag = CStr("") Or l4.Tag = CStr("") Or l5.Tag = CStr("") Then
            Result = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If Result = MsgBoxResult.No Then Exit Sub

        l1DGKenta.Text = ScoreKenta(lBacanje.Text, CStr(l1.Tag), CStr(l2.Tag), CStr(l3.Tag), CStr(l4.Tag), CStr(l5.Tag))

        SetColor(l1DGKenta, "Kenta")

        ' Adds the new score to the DG column total before the section and grand totals are
        ' rebuilt.
        l1Z3DG.Text = CInt(l1Z3DG.Text) + CInt(l1DGKenta.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + _
                       CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + _
                       CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)

        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' Records the move with the DG column total and the two sums it affects.
        AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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

        'Ovo je na breme igraca da pita da li jos jedno da dirigira
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Exit Sub
' Shows the error and still consumes the move, switches turns and resets the dice.
Greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez4(Me, sender, l1Z3DG, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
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

        'Ovo je na breme igraca da pita da li jos jedno da dirigira
        If BrPoteza = 2 Then
            If CheckDirigovana() Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Leaves a "0" in the DG cell, so the "Polje je popunjeno!" check rejects later clicks on
        ' it.
        l1DGKenta.Text = "0"
    End Sub
End Class
