' Each handler checks the shared turn flags (Upisano, RightButton, Najava, SlNajava) and the throw
' counter in lBacanje, then writes a score into its own cell, computed from the die values held in
' the Tag of l1 to l5. After a write, the column, section and grand total labels are rebuilt from
' their text, and BrPoteza is decremented. When BrPoteza reaches 0, GameOver ends play; otherwise
' the turn is closed with a sound, AddPotez1, the throw count reset to 0, cBacaj enabled, the
' announcement flag cleared, Upisano set and OcistiSvaPolja. Setting Upisano is what makes every
' later click in these handlers refuse a second write. On any runtime error, control jumps to
' err1, which reports the error, closes the turn the same way and leaves "0" in the cell.
Option Explicit On

Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

#Region "Najave.. (klik)"
    ''' <summary>
    ''' Scores lNFul with ScoreFul. A click is accepted only when nothing was written this turn and
    ''' no column flag is set. In addition, either this cell is the announced one (its text is "N")
    ''' or nothing is announced and lBacanje shows "1".
    ''' </summary>
    Private Sub lNFul_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lNFul.Click
        On Error GoTo err1:
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' With no announcement, the cell can be written only on the first throw. With one, the
        ' announced cell is the one showing "N", so any other text means a different cell holds
        ' the announcement.
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            If lNFul.Text <> "N" Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' Past the checks above, the text is "" or, when announced, "N"; any other value is an
        ' earlier score.
        If lNFul.Text <> "" And lNFul.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim IzabranoDown As MsgBoxResult
        ' If any die is unselected, the player may still confirm. When no prompt is shown,
        ' IzabranoDown keeps its default value, which is not No, so the write goes ahead.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            IzabranoDown = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If IzabranoDown = MsgBoxResult.No Then
            Exit Sub
        End If

        lNFul.Text = ScoreFul(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lNFul.ForeColor = Color.Yellow
        SetColor(lNFul, "Ful")
        ' lZ3N holds the running sum of this column. lZbir3 re-adds all eight subtotals of the
        ' section, and lZBIR adds the three section totals. Every one of these labels must hold an
        ' integer, or CInt raises and control jumps to err1.
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNFul.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + _
            CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + _
            CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        ' BrPoteza counts the writes left; at 0, GameOver receives the grand total and the player
        ' label, and the turn-closing steps are skipped.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Closing the turn: lBacanje returns to 0, cBacaj is enabled for a fresh roll, Najava is
        ' cleared, and Upisano blocks further writes.
        AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
err1:
        ' Any runtime error above lands here. The turn is still used up and closed like a normal
        ' write, the cell is set to "0" only after OcistiSvaPolja, and the total labels are not
        ' recomputed on this path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        lNFul.Text = "0"
        lNFul.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Same checks and bookkeeping as lNFul_Click, but with ScoreKare and a different dice prompt.
    ''' </summary>
    Private Sub lNKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lNKare.Click
        On Error GoTo err1:
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            If lNKare.Text <> "N" Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If lNKare.Text <> "" And lNKare.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim IzabranoDown As MsgBoxResult
        ' Here the prompt appears only when no die at all is selected; a partial selection is
        ' scored without asking.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" _
            And l5.Tag = "" Then
            IzabranoDown = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If
        If IzabranoDown = MsgBoxResult.No Then
            Exit Sub
        End If

        lNKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lNKare.ForeColor = Color.Yellow
        SetColor(lNKare, "Kare")
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNKare.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + _
            CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + _
            CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
err1:
        ' As in lNFul_Click, an error still ends the turn and leaves "0" in this cell.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        lNKare.Text = "0"
        lNKare.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Same flow as lNFul_Click, with ScoreYamb computing the value and a prompt whenever any die
    ''' is unselected.
    ''' </summary>
    Private Sub lNYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lNYamb.Click
        On Error GoTo err1:
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        If SlNajava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        ElseIf Najava = True Then
            If lNYamb.Text <> "N" Then
                MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        If lNYamb.Text <> "" And lNYamb.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim IzabranoDown As MsgBoxResult
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" _
            Or l5.Tag = "" Then
            IzabranoDown = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If
        If IzabranoDown = MsgBoxResult.No Then
            Exit Sub
        End If

        lNYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        lNYamb.ForeColor = Color.Yellow
        SetColor(lNYamb, "Yamb")
        lZ3N.Text = CInt(lZ3N.Text) + CInt(lNYamb.Text)
        lZbir3.Text = CInt(lZ3D.Text) + CInt(lZ3S.Text) + CInt(lZ3GD.Text) + _
            CInt(lZ3DG.Text) + CInt(lZ3G.Text) + CInt(lZ3R.Text) + CInt(lZ3SN.Text) + _
            CInt(lZ3N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
err1:
        ' An error still consumes the move and closes the turn, and lNYamb ends up as "0".
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ3N, lZbir3, lZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        lNYamb.Text = "0"
        lNYamb.ForeColor = Color.Yellow
    End Sub

    ''' <summary>
    ''' Writes the sum of the five dice into lSNMax. Once lSNMin and lSN1 are also filled, it
    ''' derives the column result lZ2SN in the second section.
    ''' </summary>
    Private Sub lSNMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles lSNMax.Click
        On Error GoTo err1:
        If Upisano = True Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        ElseIf RightButton = True Then
            RightButton = False
            Exit Sub
        End If
        ' A pending single-cell flag (Najava) rules out this cell, which depends on the column
        ' flag SlNajava instead.
        If Najava = True Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If
        ' Without a column announcement, this cell can only be scored on the first throw. Either
        ' way, it must still be empty.
        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        Else
            If lSNMax.Text <> "" Then
                MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If
        ' All five dice are mandatory here; there is no confirm-and-continue path.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" _
            Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' For example, tags 6, 6, 5, 6 and 5 give 28.
        lSNMax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + _
            CInt(l5.Tag)
        SetColor(lSNMax, "Max")
        ' lZ2SN is computed only when all three cells are filled; otherwise it keeps its earlier
        ' text. It is 0 when lSNMin is not below lSNMax or lSN1 is "0", else (max minus min) times
        ' lSN1, plus 30 once that reaches 60. Example: max 28, min 8 and lSN1 3 give 20 × 3 = 60,
        ' so 90. Max 25, min 10 and lSN1 2 give 30, with no bonus.
        If lSNMax.Text <> "" And lSNMin.Text <> "" And lSN1.Text <> "" Then
            If CInt(lSNMin.Text) >= CInt(lSNMax.Text) Then
                lZ2SN.Text = "0"
            Else
                If lSN1.Text = "0" Then
                    lZ2SN.Text = "0"
                Else
                    lZ2SN.Text = (CInt(lSNMax.Text) - CInt(lSNMin.Text)) * CInt(lSN1.Text)
                    If CInt(lZ2SN.Text) >= 60 Then
                        lZ2SN.Text = CInt(lZ2SN.Text) + 30
                    End If
                End If
            End If
        End If
        lZbir2.Text = CInt(lZ2D.Text) + CInt(lZ2S.Text) + CInt(lZ2GD.Text) + _
               CInt(lZ2DG.Text) + CInt(lZ2G.Text) + CInt(lZ2R.Text) + CInt(lZ2SN.Text) + _
               CInt(lZ2N.Text)
        lZBIR.Text = CInt(lZbir1.Text) + CInt(lZbir2.Text) + CInt(lZbir3.Text)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        ' Unlike the other handlers, AddPotez1 gets True and the lZ2SN text. SN is hidden and
        ' SlNajava is cleared instead of Najava.
        AddPotez1(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        Exit Sub
err1:
        ' On error the turn closes the same way and lSNMax becomes "0", while lZ2SN and the totals
        ' are not recomputed on this path.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver(CInt(lZBIR.Text), lPlayer.Text)
            Exit Sub
        End If
        sndPlay("upis.wav")
        AddPotez1(Me, sender, lZ2SN, lZbir2, lZBIR, True, True, Nothing, Nothing, lZ2SN.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        lSNMax.Text = "0"
    End Sub
#End Region

End Class
