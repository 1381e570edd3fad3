' Handles the end of a game, saving and loading, and undoing the last score entry on a two-player
' form. A timer polls the shared bGameOver flag. When it is set, the timer can capture a
' screenshot if either total beats a stored threshold, then records both totals as high scores and
' opens fHigh. Load and save put the chosen path in sIniPath and record the move count in
' CurBrojPoteza, which save checks to require a 50-move gap after any load or save. Undo takes
' back the score added, using the tUpis snapshot, and restores dice, throw and announcement state
' from it.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    Private Sub tGameOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tGameOver.Tick

        On Error GoTo hError

        If bGameOver = True Then
            ' Clearing the flag first means later ticks do nothing until it is set again; the
            ' timer is also stopped below and in the error path.
            bGameOver = False
            Cursor.Current = Cursors.WaitCursor
            If My.Settings.Item("bScreens") = True Then
                ' A screenshot is taken only when either player's total exceeds the saved Naj10rez
                ' setting; CInt on non-numeric label text raises an error and jumps to hError.
                If CInt(lZBIR.Text) > My.Settings.Item("Naj10rez") Or _
                   CInt(l1ZBIR.Text) > My.Settings.Item("Naj10rez") Then
                    imgScreen = Nothing

                    ' Alt+PrintScreen copies the active window to the clipboard, which is then
                    ' read back into imgScreen.
                    SendKeys.SendWait("%{PRTSC}")

                    imgScreen = Clipboard.GetImage
                End If
            End If
            ' Each player's total is added with that player's own name label.
            AddtoHigh(CInt(lZBIR.Text), lPlayer.Text)
            AddtoHigh(CInt(l1ZBIR.Text), lPlayer2.Text)
            Dim f As New fHigh
            f.Show()
            Cursor.Current = Cursors.Default
            tGameOver.Enabled = False
        End If
        Exit Sub

hError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Cursor.Current = Cursors.Default
        tGameOver.Enabled = False

    End Sub


    Private Sub mnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoad.Click

        On Error GoTo hError

        ' A cancelled dialog exits without loading; FileName still holds the last path after Cancel.
        If cdbOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        sIniPath = cdbOpen.FileName
        If sIniPath = "" Then Exit Sub

        ' The chosen path is stored in the shared sIniPath before Load2Game is called with the
        ' form.
        Load2Game(Me)

        bUcitanaIgra = True
        ' Recording the move count at load starts the 50-move wait that mnuSave_Click checks.
        CurBrojPoteza = BrPoteza
        sPathIgre = sIniPath

        MsgBox("Igra je učitana.", MsgBoxStyle.Information)

        Exit Sub

hError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)

    End Sub

    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click

        On Error GoTo hError

        ' BrPoteza counts down, and undo raises it again, so a value below 15 means the game is
        ' near its end and saving is refused.
        If BrPoteza < 15 Then
            MsgBox("Ne možete sada da snimite igru, ima manje od 15 poteza do kraja!", MsgBoxStyle.Information)
            Exit Sub
        End If

        If bUcitanaIgra Then
            ' Example: after a save or load at CurBrojPoteza 100, BrPoteza 60 gives 110-100=10
            ' moves left, so saving is refused; at BrPoteza 50 it reaches 0 and saving goes ahead.
            Dim iPreostalo As Integer = (BrPoteza + 50) - CurBrojPoteza
            If iPreostalo > 0 Then
                MsgBox("Mora proći 50 poteza da biste ponovo mogli da snimite igru." & vbCrLf & _
                       "(trenutno je preostalo " & iPreostalo & " poteza)", MsgBoxStyle.Information)
                Exit Sub
            End If
        End If

        If cdbSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub

        sIniPath = ""
        sIniPath = cdbSave.FileName
        If sIniPath = "" Then Exit Sub
        ' Any existing file is deleted and an empty one is created and closed before Save2Game(Me)
        ' runs.
        If System.IO.File.Exists(sIniPath) Then System.IO.File.Delete(sIniPath)

        Dim FileWriter As System.IO.StreamWriter = System.IO.File.CreateText(sIniPath)
        FileWriter.Close()

        Save2Game(Me)


        ' A save resets CurBrojPoteza the same way a load does, so the 50-move wait starts again
        ' from this point.
        bUcitanaIgra = True
        CurBrojPoteza = BrPoteza
        sPathIgre = sIniPath

        MsgBox("Igra je snimljena.", MsgBoxStyle.Information)

        Exit Sub

hError:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub mnuUndo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuUndo.Click

        On Error GoTo hError

        Cursor.Current = Cursors.WaitCursor

        ' da li je merio BONUS pa treba da poništi i njega
        If tUpis.bProveriBonus AndAlso CInt(tUpis.mColumnLabel.Text) >= 90 Then
            tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - 30
            tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - 30
            tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - 30
        End If

        If tUpis.bMaxMin Then ' da li je dodata redukcija MAX-MIN
            ' In this branch the column total is set to 0 and only sMaxMinScore comes off the row
            ' and overall totals; otherwise the entered value comes off all three, and the MAX-MIN
            ' column and row labels are adjusted too.
            If tUpis.bMaxorMin Then ' da li se brise MAX ili MIN
                tUpis.mColumnLabel.Text = "0"
                tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.sMaxMinScore)
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.sMaxMinScore)
            Else
                tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - CInt(tUpis.lLabel.Text)
                tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.lLabel.Text)
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.lLabel.Text)

                tUpis.lMaxMinColumn.Text = "0"
                tUpis.lMaxMinRow.Text = CInt(tUpis.lMaxMinRow.Text) - CInt(tUpis.sMaxMinScore)
                tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.sMaxMinScore)
            End If
        Else
            tUpis.mColumnLabel.Text = CInt(tUpis.mColumnLabel.Text) - CInt(tUpis.lLabel.Text)
            tUpis.mRowLabel.Text = CInt(tUpis.mRowLabel.Text) - CInt(tUpis.lLabel.Text)
            tUpis.mScoreLabel.Text = CInt(tUpis.mScoreLabel.Text) - CInt(tUpis.lLabel.Text)
        End If

        ' The entered cell is emptied and the move is given back by raising BrPoteza, which
        ' lPotezi then shows.
        tUpis.lLabel.Text = ""
        tUpis.lLabel.BackColor = Color.Transparent
        Upisano = False
        BrPoteza = BrPoteza + 1

        lPotezi.Text = BrPoteza

        lBacanje.Text = tUpis.mLBacanje

        ' Each die and lB label gets its snapshot value as both Tag and Text, so tags and display
        ' match the state before the entry.
        l1.Tag = tUpis.mL1Tag
        l2.Tag = tUpis.mL2Tag
        l3.Tag = tUpis.mL3Tag
        l4.Tag = tUpis.mL4Tag
        l5.Tag = tUpis.mL5Tag

        l1.Text = tUpis.mL1Tag
        l2.Text = tUpis.mL2Tag
        l3.Text = tUpis.mL3Tag
        l4.Text = tUpis.mL4Tag
        l5.Text = tUpis.mL5Tag

        lB1.Tag = tUpis.mLB11Tag
        lB2.Tag = tUpis.mLB12Tag
        lB3.Tag = tUpis.mLB13Tag
        lB4.Tag = tUpis.mLB14Tag
        lB5.Tag = tUpis.mLB15Tag
        lB6.Tag = tUpis.mLB16Tag

        lB1.Text = tUpis.mLB11Tag
        lB2.Text = tUpis.mLB12Tag
        lB3.Text = tUpis.mLB13Tag
        lB4.Text = tUpis.mLB14Tag
        lB5.Text = tUpis.mLB15Tag
        lB6.Text = tUpis.mLB16Tag

        cBacaj.Enabled = tUpis.mcBacajEnabled

        Najava = tUpis.mNajava
        SlNajava = tUpis.mSLnajava

        ' A restored announcement marks the same cell with a red N again.
        If Najava Then
            tUpis.lLabel.Text = "N"
            tUpis.lLabel.ForeColor = Color.Red
        End If

        SN.Visible = tUpis.mSNVisible
        SN1.Visible = tUpis.mSN1Visible

        pct1.Visible = tUpis.mpct1Visible
        pct2.Visible = tUpis.mpct2Visible

        MsgBox("Upis je poništen.", MsgBoxStyle.Information)

        Cursor.Current = Cursors.Default

        Exit Sub

' An error here, such as CInt on empty label text, leaves any labels already changed as they are.
hError:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

End Class
