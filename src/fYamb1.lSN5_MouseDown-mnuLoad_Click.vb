' Handles the right-click toggle that ten score labels share, the game menu, three timers and
' saving and loading a game, all on one form. Each right-click handler runs the same checks on the
' shared flags Upisano, Najava and lBacanje.Text before it flips SlNajava and SN's visibility.
' tmrPotezi keeps the move label, the undo item and music playback in line with BrPoteza and
' My.Settings. tVreme advances an hh:mm:ss clock held as label text. tGameOver acts once when
' mMain.bGameOver is raised. Save and load both go through mLoadSave.sIniPath and then record
' BrPoteza in CurBrojPoteza, which the next save checks.
Imports IxriDor.mMain
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click on lSN5 toggles SlNajava, but only when nothing has been entered yet, lBacanje
    ''' reads exactly "1", the label is empty and Najava is not set. SlNajava is one flag shared by
    ''' all ten handlers below. If it is already on, right-clicking any empty label turns it off
    ''' rather than moving it to that label.
    ''' </summary>
    Private Sub lSN5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN5.MouseDown
        With lSN5
            ' Any other button leaves this handler without changing anything, so left clicks are
            ' left to other handlers.
            If e.Button = Windows.Forms.MouseButtons.Right Then
                ' RightButton is set before any check, so it stays True even when a later check
                ' rejects the click.
                RightButton = True
                ' Upisano is checked first. Once it is True, every right-click ends here with a
                ' warning, whatever lBacanje shows.
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                ' This is a string comparison. Only the exact text "1" passes, so "01" or " 1"
                ' falls through to the message in the Else branch.
                If lBacanje.Text = "1" Then
                    ' A label with any text counts as filled, and a filled label can't be toggled.
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    ' Najava blocks the toggle in both directions, so SlNajava can't be switched
                    ' on or off while Najava is True.
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    ' SN's visibility always follows SlNajava: both flip together on every
                    ' accepted click.
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSN6 label.
    ''' </summary>
    Private Sub lSN6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN6.MouseDown
        With lSN6
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNMax label.
    ''' </summary>
    Private Sub lSNmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNMax.MouseDown
        With lSNMax
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNMin label.
    ''' </summary>
    Private Sub lSNmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNMin.MouseDown
        With lSNMin
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSN2para label.
    ''' </summary>
    Private Sub lSN2para_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN2para.MouseDown
        With lSN2para
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNTriling label.
    ''' </summary>
    Private Sub lSNtriling_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNTriling.MouseDown
        With lSNTriling
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNKenta label.
    ''' </summary>
    Private Sub lSNKenta_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNKenta.MouseDown
        With lSNKenta
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNFul label.
    ''' </summary>
    Private Sub lSNFul_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNFul.MouseDown
        With lSNFul
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNKare label.
    ''' </summary>
    Private Sub lSNKare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNKare.MouseDown
        With lSNKare
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same checks and toggle as lSN5_MouseDown, applied to the lSNYamb label.
    ''' </summary>
    Private Sub lSNYamb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNYamb.MouseDown
        With lSNYamb
            If e.Button = Windows.Forms.MouseButtons.Right Then
                RightButton = True
                If Upisano = True Then
                    MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
                If lBacanje.Text = "1" Then
                    If .Text <> "" Then
                        MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If Najava = True Then
                        MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                        Exit Sub
                    End If
                    If SlNajava = True Then
                        SlNajava = False
                        SN.Visible = False
                    Else
                        SN.Visible = True
                        SlNajava = True
                    End If
                Else
                    MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                End If
            End If
        End With
    End Sub

    Private Sub IzlazToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IzlazToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' After a Yes answer, opens a fresh fYamb1 and then closes this one. Answering No leaves the
    ''' current game untouched.
    ''' </summary>
    Private Sub NovaIgraToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NovaIgraToolStripMenuItem.Click
        Dim MsgBoxResult As MsgBoxResult = MsgBox("Da li ste sigurni da želite novu igru?", MsgBoxStyle.YesNo)
        If MsgBoxResult = MsgBoxResult.No Then Exit Sub
        Dim New5Yamb As New fYamb1
        New5Yamb.Show()
        ' bPitaj is cleared before Close, so whatever runs during closing sees it as False for
        ' this path.
        bPitaj = False
        Close()
    End Sub

    ''' <summary>
    ''' Same confirm, show and close sequence as a new game, but opens fMain instead of another
    ''' fYamb1.
    ''' </summary>
    Private Sub GlavniMeniToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GlavniMeniToolStripMenuItem.Click
        Dim MsgBoxResult As MsgBoxResult = MsgBox("Da li ste sigurni da želite da izađete?", MsgBoxStyle.YesNo)
        If MsgBoxResult = MsgBoxResult.No Then Exit Sub
        Dim fMain As New fMain
        fMain.Show()
        bPitaj = False
        Close()
    End Sub

    ''' <summary>
    ''' Show(Me) makes this form the owner of the high-score window, which stays modeless.
    ''' </summary>
    Private Sub NajboljiRezultatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NajboljiRezultatiToolStripMenuItem.Click
        Dim fHigh As New fHigh
        fHigh.Show(Me)
    End Sub

    Private Sub OpcijeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcijeToolStripMenuItem.Click
        Dim fOpcije As New fOpcije
        fOpcije.Show(Me)
    End Sub

    Private Sub PomocToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PomocToolStripMenuItem.Click
        Dim fPomoc As New fPomoc
        fPomoc.Show(Me)
    End Sub

    ''' <summary>
    ''' Polls shared state on each tick instead of reacting to events. Each property is written only
    ''' when it differs from the wanted value. On Error Resume Next skips any failing line and
    ''' carries on with the next one.
    ''' </summary>
    Private Sub tmrPotezi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPotezi.Tick
        On Error Resume Next
        If lPotezi.Text <> CStr(BrPoteza) Then lPotezi.Text = BrPoteza
        ' Undo is enabled only after an entry and only while BrPoteza is neither 112 nor 0. For
        ' example, Upisano True with BrPoteza 40 enables it, while BrPoteza 0 disables it.
        If Upisano = True And BrPoteza <> 112 And BrPoteza <> 0 Then
            If mnuUndo.Enabled = False Then mnuUndo.Enabled = True
        Else
            If mnuUndo.Enabled = True Then mnuUndo.Enabled = False
        End If
        ' With music turned off, clearing Player.URL stops playback that is still running.
        If My.Settings("bMuzika") = False Then
            If Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then Player.URL = ""
        Else
            ' With music on, a source is loaded only when none is set. Dir returns an empty string
            ' for a missing file, so a bad sURL path leaves the player idle.
            If Player.URL = "" Then
                If Dir(My.Settings("sURL"), FileAttribute.Normal) <> "" Then
                    Player.URL = My.Settings("sURL")
                End If
            End If
        End If
        ' Label3 is shown and hidden together with lPotezi, following the bPotezi setting.
        If My.Settings("bPotezi") = True Then
            If lPotezi.Visible = False Then
                lPotezi.Visible = True
                Label3.Visible = True
            End If
        Else
            If lPotezi.Visible = True Then
                lPotezi.Visible = False
                Label3.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Lets the player rename themselves. The current name comes from the Player1 setting, and the
    ''' literal "Player" is offered when that setting is empty.
    ''' </summary>
    Private Sub lPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lPlayer.Click
        On Error Resume Next
        sndPlay("click.wav")
        Dim str As String = My.Settings("Player1")
        If str = "" Then str = "Player"
        Dim str2 As String = InputBox("Unesite ime igrača", "WeldeRio Yamb", str)
        ' InputBox returns an empty string on Cancel as well as on blank input. Both keep the
        ' stored name and the label unchanged.
        If str2 = "" Then Exit Sub
        My.Settings("Player1") = str2
        lPlayer.Text = str2
    End Sub

    ''' <summary>
    ''' Advances the clock once per tick. The panel's visibility is applied before the BrPoteza
    ''' check, so the bVreme setting still takes effect after the count reaches zero.
    ''' </summary>
    Private Sub tVreme_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tVreme.Tick
        On Error GoTo Error_Handler
        If My.Settings("bVreme") = False Then
            panVreme.Visible = False
        Else
            If panVreme.Visible = False Then panVreme.Visible = True
        End If
        ' Once BrPoteza is 0, the clock stops advancing but keeps its last value.
        If BrPoteza = 0 Then Exit Sub
        ' CInt on non-numeric label text raises an error, which sends control to Error_Handler.
        Dim iVol As Integer = CInt(lSecond.Text) + 1
        Dim sNew As String = CStr(iVol)
        ' Pads single digits, so 7 becomes "07". Values of two or more digits are left as they
        ' are.
        If Len(sNew) = 1 Then
            sNew = "0" & sNew
        End If
        lSecond.Text = sNew
        ' A seconds value of 60 rolls into the minutes. Starting from 00:59:59, one tick gives
        ' seconds 60, then minutes 60, then hour "01" and minutes "00", with seconds reset to
        ' "00".
        If lSecond.Text = "60" Then
            iVol = CInt(lMinute.Text) + 1
            sNew = CStr(iVol)
            If Len(sNew) = 1 Then
                sNew = "0" & sNew
            End If
            lMinute.Text = sNew
            lSecond.Text = "00"
        End If
        ' This check runs in the same tick as the seconds rollover, so a minute that has just
        ' reached 60 cascades into the hour at once.
        If lMinute.Text = "60" Then
            iVol = CInt(lHour.Text) + 1
            sNew = CStr(iVol)
            If Len(sNew) = 1 Then
                sNew = "0" & sNew
            End If
            lHour.Text = sNew
            lMinute.Text = "00"
        End If
        Exit Sub
' Any failure hides the clock and disables tVreme for good, since nothing in this file turns it
' back on.
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        panVreme.Visible = False
        tVreme.Enabled = False
    End Sub

    ''' <summary>
    ''' Polls mMain.bGameOver and handles the end of a game once. The flag is cleared before any
    ''' work, and the timer is disabled on both the normal and the error path.
    ''' </summary>
    Private Sub tGameOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tGameOver.Tick
        On Error GoTo Error_Handler
        If mMain.bGameOver = False Then Exit Sub
        mMain.bGameOver = False
        Cursor.Current = Windows.Forms.Cursors.WaitCursor
        ' A screenshot is taken only when the bScreens setting is on and the score in lZBIR beats
        ' the Naj10rez setting.
        If My.Settings("bScreens") = True And CInt(lZBIR.Text) > My.Settings("Naj10rez") Then
            ' imgScreen is cleared first, so a capture that puts no image on the clipboard leaves
            ' Nothing rather than an older image.
            mMain.imgScreen = Nothing
            ' Sends Alt+PrintScreen and waits, which puts a capture of the active window on the
            ' clipboard before GetImage reads it.
            System.Windows.Forms.SendKeys.SendWait("%{PRTSC}")
            mMain.imgScreen = Clipboard.GetImage
        End If
        ' The score is recorded under the current player name before the high-score window opens.
        AddtoHigh(CInt(lZBIR.Text), lPlayer.Text)
        Dim fHigh As New fHigh
        fHigh.Show()
        Cursor.Current = Windows.Forms.Cursors.Default
        tGameOver.Enabled = False
        Exit Sub
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        Cursor.Current = Windows.Forms.Cursors.Default
        tGameOver.Enabled = False
    End Sub

    ''' <summary>
    ''' Saves only while at least 15 moves are left (BrPoteza 14 is refused). After a load or an
    ''' earlier save, BrPoteza must also fall by 30 from the recorded CurBrojPoteza.
    ''' </summary>
    Private Sub mnuSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSave.Click
        On Error GoTo Error_Handler
        If BrPoteza < 15 Then
            MsgBox("Ne možete sada da snimite igru, ima manje od 15 poteza do kraja!", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
            Exit Sub
        End If

        If mLoadSave.bUcitanaIgra = True Then
            ' Example: with CurBrojPoteza 100 and BrPoteza 85, the result is 85 + 30 - 100 = 15,
            ' so the save is refused and 15 is reported. At BrPoteza 70 the result is 0 and the
            ' save goes ahead.
            Dim RazlikaNovihPoteza As Integer = BrPoteza + 30 - mLoadSave.CurBrojPoteza
            If RazlikaNovihPoteza > 0 Then
                MsgBox("Mora proći 30 poteza da biste ponovo mogli da snimite igru." & vbCrLf & "(trenutno je preostalo " & RazlikaNovihPoteza & " poteza)", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        ' A cancelled dialog ends the save; FileName still holds the last path after Cancel.
        If cdbSave.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        mLoadSave.sIniPath = "" : mLoadSave.sIniPath = cdbSave.FileName
        If mLoadSave.sIniPath = "" Then Exit Sub
        ' An existing file is deleted and then recreated empty, so SaveGame always writes into a
        ' fresh, empty file at sIniPath.
        If System.IO.File.Exists(mLoadSave.sIniPath) Then System.IO.File.Delete(mLoadSave.sIniPath)
        ' The writer is closed at once to release the file handle before SaveGame opens the same
        ' path.
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(mLoadSave.sIniPath) : objWriter.Close()
        mLoadSave.SaveGame(Me)
        ' Recording the current BrPoteza restarts the 30-move wait for the next save. sPathIgre
        ' keeps the path of the saved game.
        mLoadSave.bUcitanaIgra = True : mLoadSave.CurBrojPoteza = BrPoteza : sPathIgre = mLoadSave.sIniPath
        MsgBox("Igra je snimljena.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Exit Sub
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    End Sub

    ''' <summary>
    ''' Loads a game from the chosen file through mLoadSave.LoadGame. Then it marks the game as
    ''' loaded, so the 30-move save rule applies from this point on.
    ''' </summary>
    Private Sub mnuLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuLoad.Click
        On Error GoTo Error_Handler
        ' A cancelled dialog ends the load, as does an empty FileName.
        If cdbOpen.ShowDialog(Me) <> DialogResult.OK Then Exit Sub
        mLoadSave.sIniPath = cdbOpen.FileName
        If mLoadSave.sIniPath = "" Then Exit Sub
        mLoadSave.LoadGame(Me)
        ' BrPoteza is read after LoadGame returns, so CurBrojPoteza holds whatever value BrPoteza
        ' has at that moment.
        mLoadSave.bUcitanaIgra = True : mLoadSave.CurBrojPoteza = BrPoteza : sPathIgre = mLoadSave.sIniPath
        MsgBox("Igra je učitana.", MsgBoxStyle.Information + MsgBoxStyle.OkOnly)
        Exit Sub
' A failed load shows the error text and skips the flag updates, so bUcitanaIgra and CurBrojPoteza
' keep their earlier values.
Error_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
    End Sub

End Class
