' Runs the dice part of a Yamb game window. The roll button starts two timers. Clicking a rolled
' die label (l3, l4, l5) moves its value into the first free hold slot, lB1 to lB6. Each die label
' keeps its value in Tag and uses Text only as a trigger: writing "1" to "6" there fires its
' TextChanged handler, which sets the Image from GetKockica and blanks the Text again. Load resets
' the game flags and picks the image names kockica1 to kockica6 from the saved dice style. Closing
' asks for confirmation, except on a close made while bPitaj is False.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    Private Sub l3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l3.Click
        ' Any error, including one raised by sndPlay, is skipped and the next statement runs, so a
        ' failed sound does not stop the move.
        On Error Resume Next
        sndPlay("click.wav")
        ' Slots are tried in order from lB1 to lB6, and the first one with an empty Tag takes the
        ' value. If all six are full, no branch matches and the die stays where it is. Example:
        ' with lB1 and lB2 filled, a die whose Tag is "5" goes to lB3.
        If lB1.Tag = "" Then
            ' Tag is copied before Text is set because setting Text fires lB1_TextChanged at once.
            ' That handler blanks Text, which leaves Tag as the only record of the value.
            lB1.Tag = l3.Tag
            ' Writing the digit here makes lB1_TextChanged replace it with the matching die image.
            lB1.Text = CStr(l3.Tag)
            ' Emptying the source Tag marks the die as taken. Clicking it again copies an empty
            ' Tag into the first free slot, so that slot still counts as free.
            l3.Tag = ""
            ' The blank Text fires l3_TextChanged, which matches no case and leaves the label
            ' unchanged.
            l3.Text = ""
            ' The picture has to be removed here as well, because clearing Text does not touch the
            ' Image set earlier by l3_TextChanged.
            l3.Image = Nothing
        ElseIf lB2.Tag = "" Then
            lB2.Tag = l3.Tag
            lB2.Text = CStr(l3.Tag)
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        ElseIf lB3.Tag = "" Then
            lB3.Tag = l3.Tag
            lB3.Text = CStr(l3.Tag)
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        ElseIf lB4.Tag = "" Then
            lB4.Tag = l3.Tag
            lB4.Text = CStr(l3.Tag)
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        ElseIf lB5.Tag = "" Then
            lB5.Tag = l3.Tag
            lB5.Text = CStr(l3.Tag)
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        ElseIf lB6.Tag = "" Then
            lB6.Tag = l3.Tag
            lB6.Text = CStr(l3.Tag)
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        End If

    End Sub

    Private Sub l4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l4.Click
        ' Same flow as l3_Click, for die l4: the value goes to the first slot from lB1 to lB6
        ' whose Tag is empty, and l4 is emptied.
        On Error Resume Next
        sndPlay("click.wav")
        If lB1.Tag = "" Then
            lB1.Tag = l4.Tag
            lB1.Text = CStr(l4.Tag)
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        ElseIf lB2.Tag = "" Then
            lB2.Tag = l4.Tag
            lB2.Text = CStr(l4.Tag)
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        ElseIf lB3.Tag = "" Then
            lB3.Tag = l4.Tag
            lB3.Text = CStr(l4.Tag)
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        ElseIf lB4.Tag = "" Then
            lB4.Tag = l4.Tag
            lB4.Text = CStr(l4.Tag)
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        ElseIf lB5.Tag = "" Then
            lB5.Tag = l4.Tag
            lB5.Text = CStr(l4.Tag)
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        ElseIf lB6.Tag = "" Then
            lB6.Tag = l4.Tag
            lB6.Text = CStr(l4.Tag)
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Same flow as l3_Click, for die l5: the value goes to the first slot from lB1 to lB6 whose
    ''' Tag is empty, and l5 is emptied.
    ''' </summary>
    Private Sub l5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l5.Click
        On Error Resume Next
        sndPlay("click.wav")
        If lB1.Tag = "" Then
            lB1.Tag = l5.Tag
            lB1.Text = CStr(l5.Tag)
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        ElseIf lB2.Tag = "" Then
            lB2.Tag = l5.Tag
            lB2.Text = CStr(l5.Tag)
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        ElseIf lB3.Tag = "" Then
            lB3.Tag = l5.Tag
            lB3.Text = CStr(l5.Tag)
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        ElseIf lB4.Tag = "" Then
            lB4.Tag = l5.Tag
            lB4.Text = CStr(l5.Tag)
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        ElseIf lB5.Tag = "" Then
            lB5.Tag = l5.Tag
            lB5.Text = CStr(l5.Tag)
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        ElseIf lB6.Tag = "" Then
            lB6.Tag = l5.Tag
            lB6.Text = CStr(l5.Tag)
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Turns a digit written to lB1.Text into a die picture. Each of "1" to "6" sets Image from
    ''' GetKockica with that same digit, then clears Text.
    ''' </summary>
    Private Sub lB1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB1.TextChanged
        With lB1
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    ' Clearing Text raises TextChanged again with an empty string, which matches
                    ' no case. The handler therefore runs one extra time and stops. Any text other
                    ' than "1" to "6" stays shown as text.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for hold slot lB2.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for hold slot lB3.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for hold slot lB4.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for hold slot lB5.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for hold slot lB6.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for die l1. Writing "4" to l1.Text shows
    ''' GetKockica("4") and leaves Text empty.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for die l2.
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
    ''' Same digit-to-image conversion for die l3. l3_Click blanks l3.Text, so this handler then
    ''' finds no matching case.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for die l4.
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
    ''' Same digit-to-image conversion as lB1_TextChanged, for die l5.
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

    ''' <summary>
    ''' A close request made while bPitaj is False goes through without a question and only sets
    ''' bPitaj to True, so every later close asks.
    ''' </summary>
    Private Sub fYamb1_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        If bPitaj = False Then
            bPitaj = True
        Else
            ' The prompt asks, in Serbian, whether the user is sure they want to exit.
            Dim Odgovor As MsgBoxResult = MsgBox("Da li ste sigurni da želite da izađete?", MsgBoxStyle.YesNo, Nothing)
            ' No sets e.Cancel and keeps the form open. Yes runs End, which stops the whole
            ' program at once instead of letting the close continue normally.
            If Odgovor = MsgBoxResult.No Then
                e.Cancel = True
            Else
                End
            End If
        End If
    End Sub


    Private Sub fYamb1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to EH, which shows the message and restores the cursor. The steps after
        ' the failing line are then never run.
        On Error GoTo EH

        Cursor.Current = Cursors.WaitCursor

        ' Starts from a fresh game state: not over, no announcement flags, no loaded game, nothing
        ' written yet, BrPoteza at 112 and no saved game path.
        bGameOver = False
        Najava = False
        SlNajava = False
        bUcitanaIgra = False
        BrPoteza = 112
        Upisano = False
        sPathIgre = ""

        ' The time panel is hidden when the bVreme setting is off. Otherwise it keeps the
        ' visibility set in the designer.
        If My.Settings("bVreme") = False Then
            panVreme.Visible = False
        End If

        If My.Settings("bMuzika") = True Then
            ' Dir$ returns an empty string when no file matches the saved path, so the player only
            ' gets an existing file. Otherwise a message in Serbian tells the user to choose
            ' another song in the options.
            If Dir$(My.Settings("sURL")) <> "" Then
                Player.URL = My.Settings("sURL")
            Else
                MsgBox("Pozadinska pesma nije pronađena." & vbNewLine & "Izaberite drugu pesmu u opcijama!", MsgBoxStyle.Information)
            End If
        End If
        ' The label shows the first player's name as stored in settings.
        lPlayer.Text = My.Settings("Player1")
        ' Picks the image names for the chosen dice style. For the setting "2", kockica1 to
        ' kockica6 become "k1" to "k6". A value outside the five cases leaves the six names as
        ' they were.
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

        ' Restored only on success. The error path resets the cursor separately.
        Cursor.Current = Cursors.Default

        ' Exit Sub keeps the normal flow from falling into the EH block.
        Exit Sub
EH:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub cBacaj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBacaj.Click
        ' Any error in the steps below goes to EH, which shows its description.
        On Error GoTo EH

        sndPlay("kockice.wav")
        Cursor.Current = Cursors.WaitCursor

        ' Counts throws: the label text is read as an integer, raised by one and written back, so
        ' "2" becomes "3". Text that is not numeric raises an error that goes to EH, and the
        ' button and timers are then left untouched.
        lBacanje.Text = CInt(lBacanje.Text) + 1
        ' The button is disabled before both timers start, so another throw cannot begin while
        ' tMain and tTick are running.
        cBacaj.Enabled = False
        tMain.Enabled = True
        tTick.Enabled = True

        Exit Sub
EH:
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

End Class
