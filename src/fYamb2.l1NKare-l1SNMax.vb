' Handles player two's clicks on three cells of the second score grid: the Kare and Yamb cells of
' the third section and the Max cell of a Min/Max column in the second section. Each handler first
' runs the same set of checks against shared form state: whose turn pct2 shows, Upisano,
' RightButton, Najava, SlNajava and the throw count in lBacanje. It then writes a score from the
' die values held in the Tag of l1 to l5. After that it rebuilds the column, section and grand
' totals stored as label text and decrements BrPoteza. It then either ends the game through
' GameOver2, or records the move with AddPotez2, clears the dice and passes the turn to player one
' by swapping pct2 and pct1. A runtime error in any handler still completes the turn and leaves a
' 0 in the clicked cell.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub l1NKare_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NKare.Click
        Dim ans As MsgBoxResult

        ' Any runtime error, such as CInt on a non-numeric label text, jumps to greska, which
        ' still finishes the turn.
        On Error GoTo greska

        ' A visible pct2 marks player two's turn, so clicks while it is hidden are refused.
        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        ' When RightButton is set, this click only clears the flag and writes nothing.
        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        ' A column announcement (SlNajava) blocks this cell, which uses the single-cell
        ' announcement mode instead.
        If SlNajava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Without an announcement, the cell can be filled only on the first throw, when lBacanje
        ' shows "1".
        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' An announced cell is marked "N", so while an announcement is active only that cell
        ' accepts the entry.
        If Najava And l1NKare.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Both empty and "N" count as free, while any other text is a score already written.
        If l1NKare.Text <> "" And l1NKare.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' ans keeps its default value unless this prompt is shown, and that default is not
        ' MsgBoxResult.No, so the check below stops the entry only when the player declines.
        If l1.Tag = "" And l2.Tag = "" And l3.Tag = "" And l4.Tag = "" And l5.Tag = "" Then
            ans = MsgBox("Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?", MsgBoxStyle.YesNo)
        End If

        If ans = MsgBoxResult.No Then Exit Sub

        l1NKare.Text = ScoreKare(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        l1NKare.ForeColor = System.Drawing.Color.Yellow
        SetColor(l1NKare, "Kare")

        ' The new score is added to the running column total l1Z3N. Section three is then
        ' re-summed from its eight column totals, and the grand total from the three section
        ' totals, all parsed back from label text.
        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NKare.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' BrPoteza counts the entries left in the game. Reaching 0 calls GameOver2 with both
        ' players' totals and returns before the turn handoff.
        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        ' Handoff steps: record the move, reset the throw count to 0, re-enable throwing, clear
        ' the announcement, mark the turn as written, clear the dice and show player one's marker.
        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

' The error path repeats the end-of-turn steps so the turn still passes, then forces the cell to
' 0. The section and grand totals are not re-summed here.
greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1NKare.Text = 0
        l1NKare.ForeColor = System.Drawing.Color.Yellow

    End Sub

    Private Sub l1NYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1NYamb.Click
        Dim ans As MsgBoxResult

        On Error GoTo greska

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        If SlNajava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava = False And lBacanje.Text <> "1" Then
            MsgBox("Nijedno polje nije najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If Najava And l1NYamb.Text <> "N" Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1NYamb.Text <> "" And l1NYamb.Text <> "N" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Unlike Kare, this prompt appears when any single die is unselected, not only when all of
        ' them are.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            ans = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        End If

        If ans = MsgBoxResult.No Then Exit Sub

        l1NYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        l1NYamb.ForeColor = System.Drawing.Color.Yellow
        SetColor(l1NYamb, "Yamb")

        l1Z3N.Text = CInt(l1Z3N.Text) + CInt(l1NYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z3N, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        Najava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        l1NYamb.Text = 0
        l1NYamb.ForeColor = System.Drawing.Color.Yellow

    End Sub

    Private Sub l1SNMax_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1SNmax.Click

        On Error GoTo greska

        If pct2.Visible = False Then
            MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If Upisano Then
            MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
            Exit Sub
        End If

        If RightButton Then
            RightButton = False
            Exit Sub
        End If

        ' Max uses the column-announcement mode, so a single-cell announcement blocks it, and
        ' SlNajava is required unless this is the first throw.
        If Najava Then
            MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If SlNajava = False And lBacanje.Text <> "1" Then
            MsgBox("Kolona nije najavljena!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If l1SNmax.Text <> "" Then
            MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' All five dice must be selected, and a missing one rejects the entry outright instead of
        ' asking.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then
            MsgBox("Morate da izaberete 5 kockica!", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' Max is the plain sum of the five die values.
        l1SNmax.Text = CInt(l1.Tag) + CInt(l2.Tag) + CInt(l3.Tag) + CInt(l4.Tag) + CInt(l5.Tag)
        SetColor(l1SNmax, "Max")

        ' The column score is computed only once Max, Min and SN1 are all filled; otherwise l1Z2SN
        ' keeps its current value. For example, Max 28, Min 10 and SN1 4 give (28-10)*4 = 72,
        ' which is at least 60, so a 30 bonus makes 102. With SN1 at 3 the result is 54, with no
        ' bonus.
        If l1SNmax.Text <> "" And l1SNMin.Text <> "" And l1SN1.Text <> "" Then
            ' A Min that is not below Max, or a "0" in SN1, scores the column as 0.
            If CInt(l1SNMin.Text) >= CInt(l1SNmax.Text) Then
                l1Z2SN.Text = 0
            ElseIf l1SN1.Text = "0" Then
                l1Z2SN.Text = 0
            Else
                l1Z2SN.Text = (CInt(l1SNmax.Text) - CInt(l1SNMin.Text)) * CInt(l1SN1.Text)
                If CInt(l1Z2SN.Text) >= 60 Then l1Z2SN.Text = CInt(l1Z2SN.Text) + 30
            End If

        End If

        l1Zbir2.Text = CInt(l1Z2D.Text) + CInt(l1Z2S.Text) + CInt(l1Z2GD.Text) + CInt(l1Z2DG.Text) + CInt(l1Z2g.Text) + CInt(l1Z2R.Text) + CInt(l1Z2SN.Text) + CInt(l1Z2N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        ' This record passes True and the current column score, where the third-section handlers
        ' pass False and "0".
        AddPotez2(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        ' Hiding SN1 and clearing SlNajava ends the column announcement.
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True

        Exit Sub

greska:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza -= 1

        If BrPoteza = 0 Then
            GameOver2(lZBIR.Text, lPlayer.Text, l1ZBIR.Text, lPlayer2.Text)
            Exit Sub
        End If

        sndPlay("upis.wav")
        AddPotez2(Me, sender, l1Z2SN, l1Zbir2, l1ZBIR, True, True, Nothing, Nothing, l1Z2SN.Text, False)
        lBacanje.Text = 0
        cBacaj.Enabled = True
        SN1.Visible = False
        SlNajava = False
        Upisano = True
        OcistiSvaPolja()
        pct2.Visible = False
        pct1.Visible = True
        ' On the error path the Max cell is left holding 0.
        l1SNmax.Text = 0

    End Sub

End Class
