' Two click handlers, one for the S6 cell and one for the GD6 cell, record a score in the second
' player's sheet. They run only while pct2 is visible, no write has been made this turn and
' neither mMain.Najava nor mMain.Dirigovano is set. The score is the sum of all held dice showing
' 6. Each handler then recomputes the column total and the sheet totals, counts down
' mMain.BrPoteza, logs the move through mPonistiUpis.AddPotez4, and clears the dice so control
' passes to the player shown by pct1.
Option Strict Off
Option Explicit On
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
#End Region 

    Private Sub l1S6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1S6.Click
        Dim a As MsgBoxResult
        ' Any runtime error, such as CInt on an empty total label, jumps to L0. That path still
        ' ends the turn without finishing the score update.
        On Error GoTo L0
        ' pct2 being visible marks this sheet's player as the one on turn. The handler swaps it
        ' with pct1 once the write is done.
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' An empty Tag on all five dice means nothing is held. The question is asked only then.
        ' Otherwise a keeps its default of 0, which never equals No, so the write goes ahead.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim b As String = "6"
        With l1S6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Starting from "0" means a roll with no sixes still fills the cell, with 0. For
            ' example, held tags 6,6,3,6,1 add 6 three times, giving 18.
            .Text = "0"
            If l1.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l2.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l3.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l4.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l5.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            mMain.SetColor(l1S6, "6")
        End With
        ' The column total is rebuilt from every filled cell S1 to S6, not updated by difference,
        ' so it matches the cells whatever order they were filled in.
        l1ZS.Text = "0"
        If l1S1.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S1.Text))
        If l1S2.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S2.Text))
        If l1S3.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S3.Text))
        If l1S4.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S4.Text))
        If l1S5.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S5.Text))
        If l1S6.Text <> "" Then l1ZS.Text = CStr(CInt(l1ZS.Text) + CInt(l1S6.Text))
        ' The 30-point bonus is added only when all six cells are filled and their sum reaches 60.
        ' For example, 3+8+9+12+15+18 = 65 becomes 95, while the same cells summing to 59 get
        ' nothing.
        If l1S1.Text <> "" And l1S2.Text <> "" And l1S3.Text <> "" And l1S4.Text <> "" And l1S5.Text <> "" And l1S6.Text <> "" AndAlso CInt(l1ZS.Text) >= 60 Then
            l1ZS.Text = CStr(CInt(l1ZS.Text) + 30)
        End If
        ' l1Zbir1 adds the eight column totals of this section, and l1ZBIR adds the three section
        ' sums. Any empty label among them makes CInt raise and sends control to L0.
        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' BrPoteza counts the writes left in the game. When it reaches 0, GameOver4 receives both
        ' players' totals and names, and the handler returns before any of the turn-reset steps
        ' below.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")
        ' The clicked label, the recomputed column total and both sum labels are passed to
        ' mPonistiUpis.AddPotez4 for this move, before the dice state they reflect is cleared.
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Setting Upisano makes the check at the top reject further clicks until something clears
        ' the flag.
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
        ' Control passes to the other sheet. The dice labels lose their text, Tag and image, so
        ' the next roll starts with nothing held.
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
        ' With exactly two writes left and CheckDirigovana returning True, the swap above is
        ' undone and the same player moves again.
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        Exit Sub
' The error path repeats the count-down, logging and turn reset of the normal path. It skips the
' bonus and total updates that may not have completed.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1ZS, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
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
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        ' The cell is forced to "0" as the last step, so the field counts as filled even if the
        ' error happened mid-sum. The game-over exit above returns before this line.
        l1S6.Text = "0"
    End Sub

    Private Sub l1GD6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1GD6.Click
        Dim a As MsgBoxResult
        On Error GoTo L0
        If Not pct2.Visible Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Dirigovano Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' GD6 is writable only once l1GDMax has a value. An empty l1GDMax is refused before any
        ' dice are read.
        If l1GDMax.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' The same default-0 behaviour of a applies here: the confirmation is asked only when no
        ' die is held.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            a = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If a = MsgBoxResult.No Then
            Exit Sub
        End If
        Dim b As String = "6"
        With l1GD6
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' Scoring matches the S6 cell, where each held die tagged "6" adds 6, so five sixes
            ' give 30.
            .Text = "0"
            If l1.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l2.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l3.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l4.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            If l5.Tag = b Then .Text = CStr(CInt(.Text) + CInt(b))
            mMain.SetColor(l1GD6, "6")
        End With
        ' Unlike the S column, the GD column total gets no bonus. It is the plain sum of the
        ' filled GD1 to GD6 cells.
        l1ZGD.Text = "0"
        If l1GD1.Text <> "" Then l1ZGD.Text = CStr(CInt(l1ZGD.Text) + CInt(l1GD1.Text))
        If l1GD2.Text <> "" Then l1ZGD.Text = CStr(CInt(l1ZGD.Text) + CInt(l1GD2.Text))
        If l1GD3.Text <> "" Then l1ZGD.Text = CStr(CInt(l1ZGD.Text) + CInt(l1GD3.Text))
        If l1GD4.Text <> "" Then l1ZGD.Text = CStr(CInt(l1ZGD.Text) + CInt(l1GD4.Text))
        If l1GD5.Text <> "" Then l1ZGD.Text = CStr(CInt(l1ZGD.Text) + CInt(l1GD5.Text))
        If l1GD6.Text <> "" Then l1ZGD.Text = CStr(CInt(l1ZGD.Text) + CInt(l1GD6.Text))
        l1Zbir1.Text = CStr(CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text))
        l1ZBIR.Text = CStr(CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text))
        ' The move count and game-over check work as in the S6 handler. GameOver4 ends the handler
        ' before the reset steps.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")
        ' The move is logged with l1ZGD as the affected column total, so the logged totals
        ' correspond to this column.
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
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
        ' The same repeat-turn rule applies: two writes left plus a True CheckDirigovana gives
        ' this player the move again.
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        Exit Sub
' On error the move is still counted, logged and the turn handed over, as in the S6 handler.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")
        mPonistiUpis.AddPotez4(Me, CType(sender, System.Windows.Forms.Label), l1ZGD, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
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
        If mMain.BrPoteza = 2 AndAlso CheckDirigovana() Then
            pct1.Visible = False
            pct2.Visible = True
            MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
        End If
        ' The GD6 cell ends as "0" after an error, unless the game ended on this write.
        l1GD6.Text = "0"
    End Sub
End Class
