' Handles one side's turns in a two-side Yamb form: scoring the directed Yamb cell, opening the
' options and help windows, polling timers that keep the form in step with the settings and run
' the game clock, recording high scores at game end, and saving or loading a game. BrPoteza counts
' the moves left and is shared by every part. Upisano, Dirigovano and Najava gate when a cell may
' be written. The visibility of pct1 and pct2 marks whose turn it is. Clicking a cell lowers
' BrPoteza, and reaching zero hands control to GameOver4, while tGameOver acts only once bGameOver
' is set.
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.Interaction
Imports Microsoft.VisualBasic.FileSystem
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "----- Kliknuto je na licni rezultat -----"
    ''' <summary>
    ''' The guards run in order: it must be this side's turn, nothing may be written yet this turn,
    ''' no announcement may be pending, and a direction must exist that targets this cell, marked by
    ''' the text "D".
    ''' </summary>
    Private Sub l1DRYamb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1DRYamb.Click
        On Error GoTo Err_Handler

        Dim y As MsgBoxResult

        If pct2.Visible = False Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Return
        If Upisano = True Then MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation) : Return
        If Najava = True Then MsgBox("Polje je najavljeno!", MsgBoxStyle.Exclamation) : Return
        If Dirigovano = False Then MsgBox("Nijedno polje nije dirigovano!", MsgBoxStyle.Information) : Return
        If Dirigovano = True And l1DRYamb.Text <> "D" Then MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Return

        ' When all five dice carry a Tag, no question is asked and y keeps its default value,
        ' which is not No, so the write goes ahead.
        If l1.Tag = "" Or l2.Tag = "" Or l3.Tag = "" Or l4.Tag = "" Or l5.Tag = "" Then y = MsgBox("Niste izabrali sve kockice! Upisati?", MsgBoxStyle.YesNo)
        If y = MsgBoxResult.No Then Return

        ' The score goes into the cell and is added to its column subtotal, then the section and
        ' grand totals are rebuilt from their parts; for example, a subtotal of 40 plus a cell
        ' score of 55 gives 95.
        l1DRYamb.Text = ScoreYamb(l1.Tag, l2.Tag, l3.Tag, l4.Tag, l5.Tag)
        l1Z3SN.Text = CInt(l1Z3SN.Text) + CInt(l1DRYamb.Text)
        l1Zbir3.Text = CInt(l1Z3D.Text) + CInt(l1Z3S.Text) + CInt(l1Z3GD.Text) + CInt(l1Z3DG.Text) + CInt(l1Z3G.Text) + CInt(l1Z3R.Text) + CInt(l1Z3SN.Text) + CInt(l1Z3N.Text)
        l1ZBIR.Text = CInt(l1Zbir1.Text) + CInt(l1Zbir2.Text) + CInt(l1Zbir3.Text)

        ' The decrement comes before the end check, so the move taken with one left reaches zero
        ' and goes straight to GameOver4 with both totals, skipping the turn reset below.
        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Return
        End If
        sndPlay("upis.wav")
        'ponisti potez
        AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        'postavi nule
        lBacanje2.Text = 0
        ' Both roll counters are zeroed and both roll buttons are enabled, so whichever side plays
        ' next can roll.
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        ' Clearing Dirigovano lets tmrPotezi return the direction panel to transparent on its next
        ' tick.
        Dirigovano = False
        lDirigovana.Text = "Nema"

        l1DRYamb.ForeColor = Color.Yellow
        Call SetColor(l1DRYamb, "Yamb")

        ' Upisano blocks a second write this turn, and tmrPotezi uses it to enable Undo.
        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        ' Swapping pct2 and pct1 passes the turn to the other side.
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema" : cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        ' With exactly two moves left and CheckDirigovana returning True, the turn is handed
        ' straight back to this side.
        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        Return

' An error anywhere above still uses up the move and ends the turn by the same steps, but skips
' SetColor and writes 0 into the cell at the end.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

        BrPoteza = BrPoteza - 1
        If BrPoteza = 0 Then
            GameOver4(CInt(lZBIR.Text), lPlayer.Text, CInt(l1ZBIR.Text), lPlayer2.Text)
            Return
        End If
        sndPlay("upis.wav")
        'ponisti potez
        AddPotez4(Me, sender, l1Z3SN, l1Zbir3, l1ZBIR, False, True, Nothing, Nothing, "0", False)

        'postavi nule
        lBacanje2.Text = 0
        lBacanje1.Text = 0
        cBacaj.Enabled = True
        cBacaj1.Enabled = True
        Dirigovano = False
        lDirigovana.Text = "Nema"

        l1DRYamb.ForeColor = Color.Yellow

        Upisano = True
        Call OcistiSvaPolja()
        bVecSeMenja = True
        pct2.Visible = False
        pct1.Visible = True
        lBacanje.Tag = ""
        cboNajava.Text = "Nema" : cboNajava1.Text = "Nema"
        l1.Text = "" : l1.Tag = "" : l2.Text = "" : l2.Tag = "" : l3.Text = "" : l3.Tag = "" : l4.Text = "" : l4.Tag = "" : l5.Text = "" : l5.Tag = ""
        lBacanje.Text = "0" : lNajava.Text = "Nema"
        cIzaberi.Enabled = False : cIzaberi2.Enabled = False
        l1.Image = Nothing : l2.Image = Nothing : l3.Image = Nothing : l4.Image = Nothing : l5.Image = Nothing

        If BrPoteza = 2 Then
            If CheckDirigovana() = True Then
                pct1.Visible = False
                pct2.Visible = True
                MsgBox("Ponovo ste na potezu jer vam je ostalo jos jedno polje u najavi.", MsgBoxStyle.Information)
            End If
        End If

        ' Written last, so the cell shows 0 even if the error came after a score was written.
        l1DRYamb.Text = "0"
    End Sub
#End Region

#Region "----- dugmad i menu -----"

    ''' <summary>
    ''' The form opens modeless and is owned by this form.
    ''' </summary>
    Private Sub OpcijeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcijeToolStripMenuItem.Click
        Dim option_form As New fOpcije
        option_form.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens modeless like the options window.
    ''' </summary>
    Private Sub PomocToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PomocToolStripMenuItem.Click
        Dim help_form As New fPomoc
        help_form.Show(Me)
    End Sub
#End Region

#Region "----- Potezi, muzika, top,  -----"
    ''' <summary>
    ''' Polls shared state and the settings; each property is set only when it differs, so unchanged
    ''' controls are not redrawn every tick.
    ''' </summary>
    Private Sub tmrPotezi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPotezi.Tick
        On Error Resume Next
        If lPotezi.Text <> BrPoteza Then lPotezi.Text = BrPoteza

        ' Undo stays off until something has been written this turn, and also when BrPoteza is 224
        ' or 0.
        If Upisano = False Or BrPoteza = 224 Or BrPoteza = 0 Then
            If mnuUndo.Enabled = True Then mnuUndo.Enabled = False
        Else
            If mnuUndo.Enabled = False Then mnuUndo.Enabled = True
        End If

        ' Music stops when turned off in the settings. Playback resumes only when the URL is empty
        ' and Dir finds the saved file, because Dir returns an empty string for a missing path.
        If My.Settings("bMuzika") = False Then
            If Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then Player.URL = ""
        Else
            If Player.URL = "" Then
                If Dir(My.Settings("sURL")) <> "" Then Player.URL = My.Settings("sURL")
            End If
        End If

        If My.Settings("bPotezi") = True Then
            If lPotezi.Visible = False Then lPotezi.Visible = True : Label6.Visible = True
        Else
            If lPotezi.Visible = True Then lPotezi.Visible = False : Label6.Visible = False
        End If

        If Dirigovano = True Then

            If panDirigovano.BackColor <> Color.Yellow Then panDirigovano.BackColor = Color.Yellow
        Else
            If panDirigovano.BackColor <> Color.Transparent Then panDirigovano.BackColor = System.Drawing.Color.Transparent
        End If
    End Sub

    ''' <summary>
    ''' The Else branch holds both statements, so iCounter rises only when cTXT is made visible;
    ''' after four showings the timer stops itself, and iCounter is not reset here.
    ''' </summary>
    Private Sub tmrFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFlash.Tick
        If iCounter = 4 Then tmrFlash.Enabled = False : Return
        If cTXT.Visible = True Then cTXT.Visible = False Else cTXT.Visible = True : iCounter = iCounter + 1
    End Sub

    ''' <summary>
    ''' InputBox returns an empty string on Cancel, so Cancel and an empty entry both keep the
    ''' current name and setting.
    ''' </summary>
    Private Sub lPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lPlayer.Click
        On Error Resume Next
        sndPlay("click.wav")

        Dim sDefaultValue As String = My.Settings("Player1")
        Dim sInput As String = InputBox("Unesite imena prvog i drugog igrača", "WeldeRio Yamb", sDefaultValue)
        If sInput = "" Then Return
        My.Settings("Player1") = sInput
        lPlayer.Text = sInput
    End Sub

    Private Sub lPlayer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lPlayer2.Click
        On Error Resume Next
        sndPlay("click.wav")

        Dim sDefaultValue As String = My.Settings("Player2")
        Dim sInput As String = InputBox("Unesite imena trećeg i četvrtog igrača", "WeldeRio Yamb", sDefaultValue)
        If sInput = "" Then Return
        My.Settings("Player2") = sInput
        lPlayer2.Text = sInput
    End Sub

    ''' <summary>
    ''' The panel follows the bVreme setting, but the clock keeps running while it is hidden and
    ''' stops once BrPoteza reaches 0.
    ''' </summary>
    Private Sub tVreme_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tVreme.Tick
        On Error GoTo Err_Handler

        If My.Settings("bVreme") = False Then
            If panVreme.Visible = True Then panVreme.Visible = False
        Else
            If panVreme.Visible = False Then panVreme.Visible = True
        End If

        If BrPoteza <> 0 Then
            Dim n As String
            Dim m As Integer

            ' Each field is kept as two digits; seconds at 59 become "60", which adds one minute
            ' and resets seconds to "00", and minutes roll into hours the same way.
            m = CInt(lSecond.Text) + 1
            n = CStr(m)
            If Len(n) = 1 Then n = "0" & n
            lSecond.Text = n

            If lSecond.Text = "60" Then 'sekunde
                m = CInt(lMinute.Text) + 1
                n = CStr(m)
                If Len(n) = 1 Then n = "0" & n
                lMinute.Text = n
                lSecond.Text = "00"
            End If

            If lMinute.Text = "60" Then
                m = CInt(lHour.Text) + 1
                n = CStr(m)
                If Len(n) = 1 Then n = "0" & n
                lHour.Text = n
                lMinute.Text = "00"
            End If
        End If
        Return
' A bad value in any time label hides the clock and stops the timer for good.
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        panVreme.Visible = False
        tVreme.Enabled = False
    End Sub

    ''' <summary>
    ''' bGameOver is cleared first, so one game end is handled once even though the timer keeps
    ''' ticking until the end of the block.
    ''' </summary>
    Private Sub tGameOver_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tGameOver.Tick
        On Error GoTo Err_Handler
        If bGameOver = True Then
            bGameOver = False
            System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
            If My.Settings("bScreens") = True Then
                ' A screenshot is taken only when either total beats the Naj4_10rez setting;
                ' Alt+PrintScreen puts the active window on the clipboard, where it is read into
                ' imgScreen.
                If CInt(lZBIR.Text) > My.Settings("Naj4_10rez") Or CInt(l1ZBIR.Text) > My.Settings("Naj4_10rez") Then
                    imgScreen = Nothing
                    System.Windows.Forms.SendKeys.SendWait("%{PRTSC}")
                    imgScreen = System.Windows.Forms.Clipboard.GetImage
                End If
            End If
            AddtoHigh4(CInt(lZBIR.Text), lPlayer.Text)
            AddtoHigh4(CInt(l1ZBIR.Text), lPlayer2.Text)
            Dim f As New fHigh
            f.Show()
            System.Windows.Forms.Cursor.Current = Cursors.Default
            tGameOver.Enabled = False
        End If
        Return
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        System.Windows.Forms.Cursor.Current = Cursors.Default
        tGameOver.Enabled = False
    End Sub
#End Region

#Region "----- ucitaj i snimi igru -----"
    ''' <summary>
    ''' A save is refused when fewer than 15 moves remain.
    ''' </summary>
    Private Sub mnuSnimi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuSnimi.Click
        On Error GoTo Err_Handler

        If BrPoteza < 15 Then MsgBox("Ne možete sada da snimite igru, ima manje od 15 poteza do kraja!", MsgBoxStyle.Information) : Return
        If bUcitanaIgra = True Then
            Dim n As Integer
            ' BrPoteza counts down, so this is how many more moves must pass since the last save
            ' or load; for example, saved at 100 and now at 70 gives 70 + 50 - 100 = 20 left.
            n = BrPoteza + 50 - CurBrojPoteza
            If n > 0 Then
                MsgBox("Mora proći 50 poteza da biste ponovo mogli da snimite igru." & vbNewLine & "(trenutno je preostalo " & CStr(n) & " poteza)", MsgBoxStyle.Information)
                Return
            End If
        End If

        ' A cancelled dialog writes nothing; FileName still holds the last path after Cancel.
        If cdbSave.ShowDialog(Me) <> DialogResult.OK Then Return
        sIniPath = ""
        sIniPath = cdbSave.FileName
        If sIniPath = "" Then Return
        ' The target file is replaced with an empty one before Save4Game runs, with sIniPath
        ' already set.
        If System.IO.File.Exists(sIniPath) = True Then System.IO.File.Delete(sIniPath)
        Dim objWriter As System.IO.StreamWriter = System.IO.File.CreateText(sIniPath)
        objWriter.Close()

        Save4Game(Me)

        ' Recording the current count starts the 50-move wait over again.
        bUcitanaIgra = True
        CurBrojPoteza = BrPoteza
        sPathIgre = sIniPath
        MsgBox("Igra je snimljena.", MsgBoxStyle.Information)

        Return
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Loading sets the same state as saving, so a loaded game must also wait 50 moves before it
    ''' can be saved.
    ''' </summary>
    Private Sub ToolStripMenuItem5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem5.Click
        On Error GoTo Err_Handler

        If cdbOpen.ShowDialog(Me) <> DialogResult.OK Then Return
        sIniPath = cdbOpen.FileName
        If sIniPath = "" Then Return

        Load4Game(Me)

        bUcitanaIgra = True
        CurBrojPoteza = BrPoteza
        sPathIgre = sIniPath
        MsgBox("Igra je učitana.", MsgBoxStyle.Information)

        Return
Err_Handler:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

#End Region


End Class
