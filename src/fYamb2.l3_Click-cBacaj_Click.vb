' Moves die values between two rows of labels on a dice game form and shows each value as a
' picture. Clicking l3, l4 or l5 copies its Tag into the first empty label of lB1 to lB6 and
' blanks the source. Writing a digit into a label's Text raises its TextChanged handler, which
' swaps the digit for the image from GetKockica and clears the text, so Tag keeps the number while
' the label shows only a picture. Loading resets the shared game flags and picks face names from
' settings, a throw counts up and starts two timers, and closing asks for confirmation.
Partial Public Class fYamb2

    Inherits System.Windows.Forms.Form

#Region "Korisne funkcije"
    ''' <summary>
    ''' Moves l3's value into the first lB label whose Tag is empty, checking lB1 through lB6 in
    ''' order, so values fill the row from the left. Example: lB1 and lB2 hold values and lB3 is
    ''' empty, so l3's Tag goes to lB3 and the handler exits.
    ''' </summary>
    Private Sub l3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l3.Click
        ' Any error, including one from sndPlay or a label update, is ignored and the next
        ' statement runs, so a half-finished move is not reported.
        On Error Resume Next
        sndPlay("click.wav")
        ' An empty Tag marks a free slot, and this handler itself writes "" into the Tag of each
        ' label it empties, so a label is free again once its value has moved on.
        If lB1.Tag = "" Then
            lB1.Tag = l3.Tag
            ' Setting Text after Tag raises lB1_TextChanged, which turns a digit 1 to 6 into a
            ' picture and clears the text, so the label shows the die face and not the number.
            lB1.Text = l3.Tag
            l3.Tag = ""
            ' Clearing the text raises l3_TextChanged with "", which no Case matches, so the image
            ' is removed by the next line and not by that handler.
            l3.Text = ""
            l3.Image = Nothing
            Exit Sub
        End If
        If lB2.Tag = "" Then
            lB2.Tag = l3.Tag
            lB2.Text = l3.Tag
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
            Exit Sub
        End If
        If lB3.Tag = "" Then
            lB3.Tag = l3.Tag
            lB3.Text = l3.Tag
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
            Exit Sub
        End If
        If lB4.Tag = "" Then
            lB4.Tag = l3.Tag
            lB4.Text = l3.Tag
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
            Exit Sub
        End If
        If lB5.Tag = "" Then
            lB5.Tag = l3.Tag
            lB5.Text = l3.Tag
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
            Exit Sub
        End If
        ' lB6 is the last slot checked. If it is also taken, the value stays on l3 and only the
        ' click sound has played.
        If lB6.Tag = "" Then
            lB6.Tag = l3.Tag
            lB6.Text = l3.Tag
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
            Exit Sub

        Else
            ' All six lB slots are full, so the click leaves both rows unchanged.
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same first-free-slot move as l3_Click, taking its value from l4. The lB1 to lB6 order and
    ''' the clearing of l4 are the same.
    ''' </summary>
    Private Sub l4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l4.Click
        On Error Resume Next
        sndPlay("click.wav")
        If lB1.Tag = "" Then
            lB1.Tag = l4.Tag
            lB1.Text = l4.Tag
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
            Exit Sub
        End If
        If lB2.Tag = "" Then
            lB2.Tag = l4.Tag
            lB2.Text = l4.Tag
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
            Exit Sub
        End If
        If lB3.Tag = "" Then
            lB3.Tag = l4.Tag
            lB3.Text = l4.Tag
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
            Exit Sub
        End If
        If lB4.Tag = "" Then
            lB4.Tag = l4.Tag
            lB4.Text = l4.Tag
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
            Exit Sub
        End If
        If lB5.Tag = "" Then
            lB5.Tag = l4.Tag
            lB5.Text = l4.Tag
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
            Exit Sub
        End If
        If lB6.Tag = "" Then
            lB6.Tag = l4.Tag
            lB6.Text = l4.Tag
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
            Exit Sub

        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same first-free-slot move as l3_Click, taking its value from l5 and leaving it in place when
    ''' all six lB slots are full.
    ''' </summary>
    Private Sub l5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l5.Click
        On Error Resume Next
        sndPlay("click.wav")
        If lB1.Tag = "" Then
            lB1.Tag = l5.Tag
            lB1.Text = l5.Tag
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
            Exit Sub
        End If
        If lB2.Tag = "" Then
            lB2.Tag = l5.Tag
            lB2.Text = l5.Tag
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
            Exit Sub
        End If
        If lB3.Tag = "" Then
            lB3.Tag = l5.Tag
            lB3.Text = l5.Tag
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
            Exit Sub
        End If
        If lB4.Tag = "" Then
            lB4.Tag = l5.Tag
            lB4.Text = l5.Tag
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
            Exit Sub
        End If
        If lB5.Tag = "" Then
            lB5.Tag = l5.Tag
            lB5.Text = l5.Tag
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
            Exit Sub
        End If
        If lB6.Tag = "" Then
            lB6.Tag = l5.Tag
            lB6.Text = l5.Tag
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
            Exit Sub

        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Turns a digit written into lB1's Text into the matching die image. Any other text, including
    ''' "", is left as it is and gets no image.
    ''' </summary>
    Private Sub lB1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB1.TextChanged
        With lB1
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    ' Clearing Text inside its own TextChanged handler raises the event once more
                    ' with "". No Case matches that, so the nesting stops after one level.
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion as lB1_TextChanged, for lB2.
    ''' </summary>
    Private Sub lB2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB2.TextChanged
        With lB2
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion as lB1_TextChanged, for lB3.
    ''' </summary>
    Private Sub lB3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB3.TextChanged
        With lB3
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion as lB1_TextChanged, for lB4.
    ''' </summary>
    Private Sub lB4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB4.TextChanged
        With lB4
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion as lB1_TextChanged, for lB5.
    ''' </summary>
    Private Sub lB5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB5.TextChanged
        With lB5
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion as lB1_TextChanged, for lB6, the last slot the click handlers
    ''' fill.
    ''' </summary>
    Private Sub lB6_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB6.TextChanged
        With lB6
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same digit-to-image conversion for l1. Only "1" to "6" are replaced; other text stays
    ''' visible on the label.
    ''' </summary>
    Private Sub l1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1.TextChanged
        With l1
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion for l2.
    ''' </summary>
    Private Sub l2_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l2.TextChanged
        With l2
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion for l3. This handler also runs with "" when l3_Click empties
    ''' the label, and then does nothing.
    ''' </summary>
    Private Sub l3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l3.TextChanged
        With l3
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion for l4.
    ''' </summary>
    Private Sub l4_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l4.TextChanged
        With l4
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
    ''' <summary>
    ''' Same digit-to-image conversion for l5.
    ''' </summary>
    Private Sub l5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l5.TextChanged
        With l5
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    .Text = ""
                Case "2"
                    .Image = GetKockica("2")
                    .Text = ""
                Case "3"
                    .Image = GetKockica("3")
                    .Text = ""
                Case "4"
                    .Image = GetKockica("4")
                    .Text = ""
                Case "5"
                    .Image = GetKockica("5")
                    .Text = ""
                Case "6"
                    .Image = GetKockica("6")
                    .Text = ""
            End Select
        End With
    End Sub
#End Region
    ''' <summary>
    ''' Decides whether closing the form needs the user to confirm it.
    ''' </summary>
    Private Sub fYamb2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' When bPitaj is False, the form closes without a prompt and bPitaj is set back to True,
        ' so this skip lasts for one close only.
        If Not bPitaj = True Then
            bPitaj = True
            Exit Sub
        End If
        ' A Yes/No message box, so the answer is either vbYes or vbNo.
        Select Case MsgBox("Da li ste sigurni da želite da izađete?", MsgBoxStyle.YesNo)
            ' vbNo cancels the close. Any other answer reaches End, which stops the whole
            ' application at once, not just this form.
            Case vbNo
                e.Cancel = True
            Case Else
                End
        End Select
    End Sub
    ''' <summary>
    ''' Resets the per-game state each time the form loads, then applies the music, timer-panel,
    ''' player-name and die-style settings.
    ''' </summary>
    Private Sub fYamb2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error in the steps below jumps to L0, which reports it and restores the cursor, so
        ' the rest of the setup is skipped.
        On Error GoTo L0
        Cursor.Current = Cursors.WaitCursor
        bGameOver = False
        Najava = False
        SlNajava = False
        bUcitanaIgra = False
        Upisano = False
        sPathIgre = ""
        ' BrPoteza starts at 224 on every load, together with the flags above it.
        BrPoteza = 224
        pct2.Visible = False
        If My.Settings("bMuzika") = True Then
            ' Dir returns "" when no file matches the saved path, so a missing file gives a
            ' message and Player.URL is left unset.
            If Not Dir(My.Settings("sURL")) = "" Then
                Player.URL = My.Settings("sURL")
            Else
                MsgBox("Pozadinska pesma nije pronađena." & vbNewLine & _
                       "Izaberite drugu pesmu u opcijama!", MsgBoxStyle.Information)
            End If
        End If
        ' The panVreme panel is hidden only when bVreme is False. When bVreme is True, the panel
        ' keeps its designer visibility.
        If My.Settings("bVreme") = False Then panVreme.Visible = False
        lPlayer.Text = My.Settings("Player1")
        lPlayer2.Text = My.Settings("Player2")
        ' Each known setting value picks six face names with one shared prefix. A value outside
        ' "1" to "4" and "custom" matches no Case, and kockica1 to kockica6 keep whatever they
        ' held before.
        Select Case My.Settings("kockice")
            Case "1"
                kockica1 = "i1"
                kockica2 = "i2"
                kockica3 = "i3"
                kockica4 = "i4"
                kockica5 = "i5"
                kockica6 = "i6"
            Case "2"
                kockica1 = "k1"
                kockica2 = "k2"
                kockica3 = "k3"
                kockica4 = "k4"
                kockica5 = "k5"
                kockica6 = "k6"
            Case "3"
                kockica1 = "t1"
                kockica2 = "t2"
                kockica3 = "t3"
                kockica4 = "t4"
                kockica5 = "t5"
                kockica6 = "t6"
            Case "4"
                kockica1 = "b1"
                kockica2 = "b2"
                kockica3 = "b3"
                kockica4 = "b4"
                kockica5 = "b5"
                kockica6 = "b6"
            Case "custom"
                kockica1 = "custom1"
                kockica2 = "custom2"
                kockica3 = "custom3"
                kockica4 = "custom4"
                kockica5 = "custom5"
                kockica6 = "custom6"
        End Select
        Cursor.Current = Cursors.Default
        Exit Sub
' Error exit for Load. The message shows the error text, and the cursor is reset because the
' normal path above was skipped.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' Starts one throw: plays the sound, counts the throw and hands control to the tMain and tTick
    ''' timers.
    ''' </summary>
    Private Sub cBacaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBacaj.Click
        On Error GoTo L0
        sndPlay("kockice.wav")
        Cursor.Current = Cursors.WaitCursor
        ' The throw count is kept in the label's own text. Example: "2" becomes 3 and is shown as
        ' "3". Text that CInt cannot parse raises an error and jumps to L0.
        lBacanje.Text = CInt(lBacanje.Text) + 1
        ' The button is turned off here so that a second click cannot start another throw while
        ' the timers run.
        cBacaj.Enabled = False
        tMain.Enabled = True
        tTick.Enabled = True

        Exit Sub
L0:
        ' On error the message is shown, and the button and timers stay in whatever state they had
        ' reached when the error happened.
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub
End Class
