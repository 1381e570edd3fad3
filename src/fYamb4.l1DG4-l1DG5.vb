' A partial form class with click handlers that write a score into the fourth and fifth fields of
' the l1DG column, in the same way for each. Each handler checks its preconditions, then sets the
' field to the sum of the l1–l5 Tags that equal the field's number. It then rebuilds the column
' total l1ZDG, the subtotal l1Zbir1 and the grand total l1ZBIR. Next it counts down the shared
' mMain.BrPoteza and either ends the game or records the move with mPonistiUpis and resets for the
' next turn. The order of steps matters: totals are rebuilt before the countdown so that GameOver4
' gets the final sums.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    Private Sub l1DG4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG4.Click
        ' Any runtime error, such as a CInt failing on a non-numeric total label, jumps to
        ' IzlazErr. The move is then still counted and the turn still passed on, so the game
        ' cannot stall on a bad value.
        On Error GoTo IzlazErr

        ' The handler acts only while pct2 is visible; a finished move hides pct2 and shows pct1.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        End If
        ' The four guard checks (already written, announced, directed, out of order) each exit
        ' before any field or counter is touched, so a refused click changes no state.
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Fields in this column must be filled top to bottom: DG4 is open only once DG3 holds a
        ' value, and DG5 once DG4 does.
        If l1DG3.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim iRes As MsgBoxResult

        ' iRes keeps its default value (0) when this prompt is skipped, so the No test below only
        ' exits when the user actually answered No. With no Tags set, the user may still write a
        ' score of 0 into the field.
        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
            iRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If iRes = MsgBoxResult.No Then Exit Sub

        ' The field's face value, as a string, is compared directly with each Tag. For example,
        ' Tags "4","4","2","4","6" give 4+4+4 = 12. If no Tag matches, the field stays "0".
        Dim iCod As String = "4"
        With l1DG4
            ' The already-filled check comes after the confirmation prompt, so the user can be
            ' asked to continue and then still be refused.
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
                If l1.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l2.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l3.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l4.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l5.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                mMain.SetColor(l1DG4, "4")
            End If
        End With
        ' l1ZDG is rebuilt from scratch on every write rather than adjusted by a difference. Empty
        ' fields are skipped so that CInt never sees an empty string.
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        End If
        If l1DG2.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        End If
        If l1DG3.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        End If
        If l1DG4.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        End If
        If l1DG5.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        End If
        If l1DG6.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        End If
        ' A bonus of 30 is added only when all six fields are filled and their sum is at least 60.
        ' For example, 3+8+12+16+15+18 = 72 becomes 102, while 59 stays 59. While any field is
        ' empty, no bonus applies, even if the sum is already 60 or more.
        If (l1DG1.Text <> "") And (l1DG2.Text <> "") And (l1DG3.Text <> "") And (l1DG4.Text <> "") And (l1DG5.Text <> "") And (l1DG6.Text <> "") Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If


        ' Every column total and subtotal label must already hold a number. An empty one makes
        ' CInt throw, which sends control to IzlazErr.
        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the moves left in the whole game. When it reaches 0, GameOver4 gets both
        ' players' grand totals and names, and the reset below is skipped.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        ' The undo record gets the clicked field, the three totals it changed and "0". It is added
        ' only after the totals are final, so an undo sees the values as written.
        mPonistiUpis.AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        mMain.Upisano = True
        ' The reset clears the Text, Tag and Image of l1–l5, sets the throw counters to 0 and the
        ' announcement label to "Nema", and re-enables the throw buttons.
        OcistiSvaPolja()
        mMain.bVecSeMenja = True
        ' Handing the turn over means hiding pct2 and showing pct1; this is the same flag the
        ' first guard tests.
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
        ' With exactly two moves left, if CheckDirigovana returns True, the turn is handed
        ' straight back to this side (pct2 shown again) and a message tells the player why.
        If mMain.BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The error path repeats the countdown, undo record and turn reset of the normal path. Any writes
' to the field and totals that happened before the error stay as they were.
IzlazErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        ' If the error struck during the first guard checks or the prompt, the move is still
        ' counted here, even though nothing was written.
        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        If mMain.BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' This line runs last, after the undo record and the reset. It sets the field to "0" so
        ' that the next field's order check treats it as filled. The totals are not rebuilt here,
        ' so they do not include this 0.
        l1DG4.Text = "0"

    End Sub

    ''' <summary>
    ''' Same flow as l1DG4_Click, with l1DG5 as the target field and face value 5.
    ''' </summary>
    Private Sub l1DG5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DG5.Click
        On Error GoTo IzlazErr

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", vbExclamation)
            Exit Sub
        End If
        If mMain.Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        If mMain.Najava = True Then
            MsgBox("Polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If mMain.Dirigovano = True Then
            MsgBox("Polje je dirigovano!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' DG5 is open only once DG4 is filled, whether by a normal write or by the "0" the error
        ' path sets.
        If l1DG4.Text = "" Then
            MsgBox("Polje nije na redu!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim iRes As MsgBoxResult

        If (l1.Tag = "") And (l2.Tag = "") And (l3.Tag = "") And (l4.Tag = "") And (l5.Tag = "") Then
            iRes = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If iRes = MsgBoxResult.No Then Exit Sub

        ' For example, Tags "5","1","5","5","5" give 5×4 = 20.
        Dim iCod As String = "5"
        With l1DG5
            If .Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            Else
                .Text = "0"
                If l1.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l2.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l3.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l4.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                If l5.Tag = iCod Then
                    .Text = CInt(.Text) + CInt(iCod)
                End If
                mMain.SetColor(l1DG5, "5")
            End If
        End With
        l1ZDG.Text = "0"
        If l1DG1.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG1.Text)
        End If
        If l1DG2.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG2.Text)
        End If
        If l1DG3.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG3.Text)
        End If
        If l1DG4.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG4.Text)
        End If
        If l1DG5.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG5.Text)
        End If
        If l1DG6.Text <> "" Then
            l1ZDG.Text = CInt(l1ZDG.Text) + CInt(l1DG6.Text)
        End If
        ' The bonus check covers all six fields, so it can first apply on whichever write fills
        ' the last of them, not only on DG6.
        If (l1DG1.Text <> "") And (l1DG2.Text <> "") And (l1DG3.Text <> "") And (l1DG4.Text <> "") And (l1DG5.Text <> "") And (l1DG6.Text <> "") Then
            If CInt(l1ZDG.Text) >= 60 Then l1ZDG.Text = CInt(l1ZDG.Text) + 30
        End If


        l1Zbir1.Text = CInt(l1ZD.Text) + CInt(l1ZS.Text) + CInt(l1ZGD.Text) + CInt(l1ZDG.Text) + CInt(l1ZG.Text) + CInt(l1ZR.Text) + CInt(l1ZSN.Text) + CInt(l1ZN.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        ' As in the DG4 handler, the same three total labels are passed, because every field in
        ' this column feeds l1ZDG, l1Zbir1 and l1ZBIR.
        mPonistiUpis.AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        If mMain.BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        Exit Sub
' The error path here also counts the move and resets the turn before it marks l1DG5 with "0".
IzlazErr:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        mMain.BrPoteza = mMain.BrPoteza - 1
        If mMain.BrPoteza = 0 Then
            mMain.GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Exit Sub
        End If
        mMain.sndPlay("upis.wav")

        mPonistiUpis.AddPotez4(Me, sender, l1ZDG, l1Zbir1, l1ZBIR, False, True, Nothing, Nothing, "0", True)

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
        If mMain.BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If
        ' When the game ended in the error path above, the early Exit Sub skips this line, so DG5
        ' keeps whatever text it had when the error occurred.
        l1DG5.Text = "0"

    End Sub


End Class
