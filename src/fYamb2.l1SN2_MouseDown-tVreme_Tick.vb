' Part of the fYamb2 form that handles right-clicks on the l1SN label column, opens other windows
' from the menu, edits player names and runs two timers. Each l1SN handler runs the same chain of
' checks over shared form state (pct2 visibility, Upisano, lBacanje, the label's own text,
' Najava). If every check passes, it flips SlNajava and SN1 visibility together, so a second
' right-click undoes the first. tmrPotezi_Tick keeps the move label, the undo menu item, music
' playback and label visibility in line with BrPoteza, Upisano and My.Settings on each tick.
' tVreme_Tick advances an hh:mm:ss clock that is held only in label text and counts only while
' BrPoteza is nonzero.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Handles a right-click on l1SN2. The checks run in a fixed order, and the first one that
    ''' fails shows a message and leaves: pct2 hidden, Upisano set, lBacanje not exactly "1", the
    ''' label already holding text, then Najava set. Only when all of them pass does it toggle
    ''' SlNajava and SN1. Left and middle clicks skip the whole block and change nothing.
    ''' </summary>
    Private Sub l1SN2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN2.MouseDown
        ' obj points at the clicked label so the body can be the same in every l1SN handler; only
        ' this line and the Handles clause differ.
        Dim obj As Label = l1SN2
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' RightButton is set before any check, so it stays True even when a check rejects the
            ' click and the sub exits early.
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                ' Any non-empty text counts as filled, including "0", so a field scored zero can't
                ' be chosen.
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        ' Reached only on paths that did not Exit Sub; it just drops the local reference to the
        ' label.
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain as the l1SN2 handler, bound to l1SN3. Only the filled-field check reads
    ''' l1SN3's own text; the toggle still acts on SN1 and the shared SlNajava flag.
    ''' </summary>
    Private Sub l1SN3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN3.MouseDown
        Dim obj As Label = l1SN3
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                ' The filled-field test uses l1SN3 through obj, so a filled l1SN3 is rejected even
                ' when other labels are empty.
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SN4. The pct2, Upisano and lBacanje checks come before the field
    ''' checks, so a wrong turn is reported even when l1SN4 is filled.
    ''' </summary>
    Private Sub l1SN4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN4.MouseDown
        Dim obj As Label = l1SN4
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SN5, toggling SN1 and SlNajava when every check passes.
    ''' </summary>
    Private Sub l1SN5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN5.MouseDown
        Dim obj As Label = l1SN5
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                ' An empty l1SN5 passes here; only the Najava flag can still block the toggle.
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SN6. Right-clicking it after another l1SN label has set SlNajava
    ''' clears the flag and hides SN1 instead of setting it.
    ''' </summary>
    Private Sub l1SN6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN6.MouseDown
        Dim obj As Label = l1SN6
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SNmax, with the filled-field test reading l1SNmax's text.
    ''' </summary>
    Private Sub l1SNmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNmax.MouseDown
        Dim obj As Label = l1SNmax
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' VB identifiers ignore case, so l1SNmin in the sub name and l1SNMin in Handles refer to the
    ''' same control. The body is the same check chain and toggle.
    ''' </summary>
    Private Sub l1SNmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNMin.MouseDown
        Dim obj As Label = l1SNMin
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SN2para; an empty label and an unset Najava are needed before the
    ''' toggle.
    ''' </summary>
    Private Sub l1SN2para_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN2para.MouseDown
        Dim obj As Label = l1SN2para
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SNTriling; the lower-case spelling in the sub name is the same
    ''' identifier to VB.
    ''' </summary>
    Private Sub l1SNtriling_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNTriling.MouseDown
        Dim obj As Label = l1SNTriling
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SNKenta, toggling the shared SN1 and SlNajava on success.
    ''' </summary>
    Private Sub l1SNKenta_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNKenta.MouseDown
        Dim obj As Label = l1SNKenta
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                ' The check reads l1SNKenta's Text as it is now, so clearing the label elsewhere
                ' makes it eligible again.
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SNFul.
    ''' </summary>
    Private Sub l1SNFul_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNFul.MouseDown
        Dim obj As Label = l1SNFul
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SNKare.
    ''' </summary>
    Private Sub l1SNKare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNKare.MouseDown
        Dim obj As Label = l1SNKare
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Same check chain for l1SNYamb, the last of the l1SN handlers in this class; any change to
    ''' the rules has to be made in every copy.
    ''' </summary>
    Private Sub l1SNYamb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SNYamb.MouseDown
        Dim obj As Label = l1SNYamb
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct2.Visible = False Then
                MsgBox("Na redu je drugi igrač!", vbExclamation)
                Exit Sub
            ElseIf Upisano = True Then
                MsgBox("Već ste izvršili upis!", vbExclamation)
                Exit Sub
            ElseIf lBacanje.Text = "1" Then
                If obj.Text <> "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", vbInformation)
                    Exit Sub
                ElseIf Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", vbInformation)
                    Exit Sub
                ElseIf SlNajava = True Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                ' Shown when lBacanje is anything other than "1"; RightButton has already been set
                ' to True by this point.
                MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
        obj = Nothing
    End Sub

    ''' <summary>
    ''' Each click builds a new fHigh. Show(Me) makes this form its owner and returns at once, so
    ''' several copies can be open and the game form stays usable.
    ''' </summary>
    Private Sub NajboljiRezultatiToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NajboljiRezultatiToolStripMenuItem.Click
        Dim f As New fHigh
        f.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens a new owned fOpcije without blocking. The settings it may change are picked up by
    ''' tmrPotezi_Tick and tVreme_Tick on their next ticks, not here.
    ''' </summary>
    Private Sub OpcijeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpcijeToolStripMenuItem.Click
        Dim f As New fOpcije
        f.Show(Me)
    End Sub

    ''' <summary>
    ''' Opens a new owned fPomoc window without blocking the game form.
    ''' </summary>
    Private Sub PomocToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PomocToolStripMenuItem.Click
        Dim f As New fPomoc
        f.Show(Me)
    End Sub

    ''' <summary>
    ''' Polls shared state on each tick instead of reacting to events. Every property is written
    ''' only when it differs from the wanted value, to avoid redundant UI updates.
    ''' </summary>
    Private Sub tmrPotezi_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrPotezi.Tick
        ' With Resume Next, a failing statement is skipped and the rest of the tick still runs; a
        ' player error, for example, still leaves the label and menu updates applied.
        On Error Resume Next
        ' Compares as text, then assigns the number, which VB converts to a string implicitly.
        If lPotezi.Text <> CStr(BrPoteza) Then
            lPotezi.Text = BrPoteza
        End If
        ' Undo is enabled only when Upisano is True and BrPoteza is neither 0 nor 224. For
        ' example, Upisano True with BrPoteza 10 enables it, but BrPoteza 224 disables it even
        ' when Upisano is set.
        If Upisano = False Or BrPoteza = 224 Or BrPoteza = 0 Then
            If mnuUndo.Enabled = True Then
                mnuUndo.Enabled = False
            End If
        ElseIf mnuUndo.Enabled = False Then
            mnuUndo.Enabled = True
        End If
        ' The setting comes back as Object, so this comparison relies on late-bound conversion to
        ' Boolean.
        If My.Settings("bMuzika") = False Then
            If Player.playState = WMPLib.WMPPlayState.wmppsPlaying Then
                ' An empty URL unloads the current media in the Windows Media Player control,
                ' which stops playback.
                Player.URL = ""
            End If
        ElseIf Player.URL = "" Then
            If Dir(My.Settings("sURL")) <> "" Then
                Player.URL = My.Settings("sURL")
            End If
        End If
        ' Label4 is shown and hidden together with lPotezi, controlled by the bPotezi setting.
        If My.Settings("bPotezi") = True Then
            If Not lPotezi.Visible Then
                lPotezi.Visible = True
                Label4.Visible = True
            End If
        ElseIf lPotezi.Visible Then
            lPotezi.Visible = False
            Label4.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Asks for the first player's name, with the stored name as the default. InputBox returns an
    ''' empty string on Cancel and also when the box is cleared, and in either case the old name is
    ''' kept.
    ''' </summary>
    Private Sub lPlayer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lPlayer.Click
        On Error Resume Next
        sndPlay("click.wav")
        Dim sDefault, sIgrac As String
        sDefault = My.Settings("Player1")
        sIgrac = InputBox("Unesite ime prvog igrača", "WeldeRio Yamb", sDefault)
        If sIgrac = "" Then Exit Sub
        ' The new name is stored in My.Settings before the label is updated, so the dialog offers
        ' it as the default next time.
        My.Settings("Player1") = sIgrac
        lPlayer.Text = sIgrac
    End Sub

    ''' <summary>
    ''' Same as lPlayer_Click but for the second player, using the Player2 setting and the lPlayer2
    ''' label.
    ''' </summary>
    Private Sub lPlayer2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lPlayer2.Click
        On Error Resume Next
        sndPlay("click.wav")
        Dim sDefault, sIgrac As String
        sDefault = My.Settings("Player2")
        sIgrac = InputBox("Unesite ime drugog igrača", "WeldeRio Yamb", sDefault)
        If sIgrac = "" Then Exit Sub
        My.Settings("Player2") = sIgrac
        lPlayer2.Text = sIgrac
    End Sub

    ''' <summary>
    ''' Advances an hh:mm:ss clock kept only as two-digit text in lHour, lMinute and lSecond. Each
    ''' tick adds one second and rolls it over into the next field.
    ''' </summary>
    Private Sub tVreme_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tVreme.Tick
        ' Any runtime error, such as CInt on label text that is not a number, jumps to GreskaVreme
        ' instead of ending the program.
        On Error GoTo GreskaVreme

        ' The panel's visibility follows bVreme on every tick, even while the clock is not
        ' counting.
        If My.Settings("bVreme") = False Then
            panVreme.Visible = False
        ElseIf panVreme.Visible = False Then
            panVreme.Visible = True
        End If

        ' With BrPoteza at 0 the clock is frozen: it keeps its current text and does not advance.
        If BrPoteza = 0 Then
            Exit Sub
        Else
            Dim i As Integer
            Dim s As String
            ' For example, "07" becomes 8, then "8", and padding gives "08". The padding keeps the
            ' "60" comparison below working on two-digit text.
            i = CInt(lSecond.Text) + 1
            s = i
            If Len(s) = 1 Then s = "0" & s
            lSecond.Text = s
            ' Rollover happens once a value reaches 60. For example, 04:59 becomes 04:60 and then
            ' 05:00 within the same tick, so "60" is never left displayed.
            If lSecond.Text = "60" Then
                i = CInt(lMinute.Text) + 1
                s = i
                If Len(s) = 1 Then s = "0" & s
                lMinute.Text = s
                lSecond.Text = "00"
            End If
            ' Hours are padded but not capped, so after "99" the hour reads "100".
            If lMinute.Text = "60" Then
                i = CInt(lHour.Text) + 1
                s = i
                If Len(s) = 1 Then s = "0" & s
                lHour.Text = s
                lMinute.Text = "00"
            End If
        End If
        Exit Sub
' Shows the error text, hides the clock panel and disables tVreme so the same error is not raised
' on every tick. The timer stays off until other code turns it back on.
GreskaVreme:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        panVreme.Visible = False
        tVreme.Enabled = False
    End Sub
End Class
