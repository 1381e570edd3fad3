' Moves die values between the label grids of a dice game form and draws each die as an image,
' with the value kept in a label's Tag and its Text used only to trigger a redraw. Clicking l25
' moves its value into the first free holder among lB21–lB26. Each die label's TextChanged handler
' turns a digit 1–6 into a picture via GetKockica. While lBacanje.Tag is "1", a value that reaches
' l21–l25 is also copied into l1–l5, and the shown throw and announcement state are updated from
' lBacanje1 and cboNajava. Load resets the game flags and reads settings that choose the die image
' set, and closing asks for confirmation once bPitaj is set.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves the die held in l25 into the first holder (lB21 through lB26) whose Tag is empty,
    ''' scanning in that fixed order; if all six holders are filled, the die stays where it is.
    ''' </summary>
    Private Sub l25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l25.Click
        ' Any runtime error, including one from sndPlay, is silently skipped, so the rest of the
        ' handler still runs after a failed sound.
        On Error Resume Next
        sndPlay("click.wav")
        ' This clears the mirror label l5 directly, because setting its Text to an empty string
        ' that is already empty would not raise l5_TextChanged to clear the image.
        If lBacanje.Tag = "1" Then ' baci 2
            l5.Tag = "" : l5.Text = "" : l5.Image = Nothing
        End If
        If lB21.Tag = "" Then ' baci 1
            ' The value is moved by Tag. Writing the same digit to the holder's Text makes its
            ' TextChanged handler draw the die. l25's Tag is emptied before its Text so that, if
            ' l25_TextChanged runs, it finds no value to copy into l5.
            lB21.Tag = l25.Tag : lB21.Text = l25.Tag : l25.Tag = "" : l25.Text = "" : l25.Image = Nothing
        ElseIf lB22.Tag = "" Then
            lB22.Tag = l25.Tag : lB22.Text = l25.Tag : l25.Tag = "" : l25.Text = "" : l25.Image = Nothing
        ElseIf lB23.Tag = "" Then
            lB23.Tag = l25.Tag : lB23.Text = l25.Tag : l25.Tag = "" : l25.Text = "" : l25.Image = Nothing
        ElseIf lB24.Tag = "" Then
            lB24.Tag = l25.Tag : lB24.Text = l25.Tag : l25.Tag = "" : l25.Text = "" : l25.Image = Nothing
        ElseIf lB25.Tag = "" Then
            lB25.Tag = l25.Tag : lB25.Text = l25.Tag : l25.Tag = "" : l25.Text = "" : l25.Image = Nothing
        ElseIf lB26.Tag = "" Then
            lB26.Tag = l25.Tag : lB26.Text = l25.Tag : l25.Tag = "" : l25.Text = "" : l25.Image = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Turns a digit written to Text into a die image and then blanks Text, so only the picture
    ''' shows while the value lives in Tag. For example, "3" gives GetKockica("3") and an empty
    ''' caption. Any other text, including an empty one, leaves the current image untouched.
    ''' </summary>
    Private Sub lB21_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB21.TextChanged
        With lB21
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    ' Clearing Text raises this handler again with an empty Text, which matches no
                    ' case and so changes nothing further.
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
    ''' Same digit-to-image conversion as for lB21, applied to the second holder.
    ''' </summary>
    Private Sub lB2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB22.TextChanged
        With lB22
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
    ''' Same digit-to-image conversion as for lB21, applied to the third holder.
    ''' </summary>
    Private Sub lB3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB23.TextChanged
        With lB23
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
    ''' Same digit-to-image conversion as for lB21, applied to the fourth holder.
    ''' </summary>
    Private Sub lB4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB24.TextChanged
        With lB24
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
    ''' Same digit-to-image conversion as for lB21, applied to the fifth holder.
    ''' </summary>
    Private Sub lB5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB25.TextChanged
        With lB25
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
    ''' Same digit-to-image conversion as for lB21, applied to the sixth holder.
    ''' </summary>
    Private Sub lB6_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB26.TextChanged
        With lB26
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
    ''' Draws the die for l21 and, while lBacanje.Tag is "1", mirrors it into l1 and refreshes the
    ''' throw and announcement state. Because clearing Text re-enters this handler, the mirror block
    ''' can run twice for one change and leaves the same result both times.
    ''' </summary>
    Private Sub l21_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l21.TextChanged
        With l21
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
            If lBacanje.Tag = "1" Then
                ' The copy is by Tag. Writing the Tag to l1.Text is only a trigger: l1_TextChanged
                ' redraws from the Tag. For example, Tag "4" gives l1.Tag "4" and the four-dot
                ' image.
                l1.Tag = .Tag : l1.Text = .Tag
                ' Copies the caption of lBacanje1 onto lBacanje each time a die arrives, so the
                ' two labels show the same text after any mirrored change.
                lBacanje.Text = lBacanje1.Text
                lNajava.Text = cboNajava.Text
                ' Najava becomes True for every announcement choice except the literal text
                ' "Nema", so an empty combo box also counts as an announcement.
                If cboNajava.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l21_TextChanged, but mirrors into l2.
    ''' </summary>
    Private Sub l22_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l22.TextChanged
        With l22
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
            If lBacanje.Tag = "1" Then
                l2.Tag = .Tag : l2.Text = .Tag
                lBacanje.Text = lBacanje1.Text
                lNajava.Text = cboNajava.Text
                If cboNajava.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l21_TextChanged, but mirrors into l3.
    ''' </summary>
    Private Sub l23_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l23.TextChanged
        With l23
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
            If lBacanje.Tag = "1" Then
                l3.Tag = .Tag : l3.Text = .Tag
                lBacanje.Text = lBacanje1.Text
                lNajava.Text = cboNajava.Text
                If cboNajava.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l21_TextChanged, but mirrors into l4.
    ''' </summary>
    Private Sub l24_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l24.TextChanged
        With l24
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
            If lBacanje.Tag = "1" Then
                l4.Tag = .Tag : l4.Text = .Tag
                lBacanje.Text = lBacanje1.Text
                lNajava.Text = cboNajava.Text
                If cboNajava.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l21_TextChanged, but mirrors into l5. When l25_Click empties l25, the copied Tag is
    ''' already empty.
    ''' </summary>
    Private Sub l25_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l25.TextChanged
        With l25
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
            If lBacanje.Tag = "1" Then
                ' If l25.Tag is empty and l5.Text is already empty, no TextChanged is raised on
                ' l5. l25_Click therefore clears l5's image itself.
                l5.Tag = .Tag : l5.Text = .Tag
                lBacanje.Text = lBacanje1.Text
                lNajava.Text = cboNajava.Text
                If cboNajava.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Redraws l1 from its Tag rather than its Text, so the caption can be blanked first without
    ''' losing the value. Any Tag outside "1"–"6", such as an empty one, removes the image.
    ''' </summary>
    Private Sub l1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1.TextChanged
        With l1
            ' Blanking Text first raises this handler once more with the same Tag, so the image is
            ' set twice to the same picture.
            .Text = ""
            Select Case .Tag
                Case "1"
                    .Image = GetKockica("1")
                Case "2"
                    .Image = GetKockica("2")
                Case "3"
                    .Image = GetKockica("3")
                Case "4"
                    .Image = GetKockica("4")
                Case "5"
                    .Image = GetKockica("5")
                Case "6"
                    .Image = GetKockica("6")
                Case Else
                    .Image = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same Tag-driven redraw as l1_TextChanged, for l2.
    ''' </summary>
    Private Sub l2_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l2.TextChanged
        With l2
            .Text = ""
            Select Case .Tag
                Case "1"
                    .Image = GetKockica("1")
                Case "2"
                    .Image = GetKockica("2")
                Case "3"
                    .Image = GetKockica("3")
                Case "4"
                    .Image = GetKockica("4")
                Case "5"
                    .Image = GetKockica("5")
                Case "6"
                    .Image = GetKockica("6")
                Case Else
                    .Image = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same Tag-driven redraw as l1_TextChanged, for l3.
    ''' </summary>
    Private Sub l3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l3.TextChanged
        With l3
            .Text = ""
            Select Case .Tag
                Case "1"
                    .Image = GetKockica("1")
                Case "2"
                    .Image = GetKockica("2")
                Case "3"
                    .Image = GetKockica("3")
                Case "4"
                    .Image = GetKockica("4")
                Case "5"
                    .Image = GetKockica("5")
                Case "6"
                    .Image = GetKockica("6")
                Case Else
                    .Image = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same Tag-driven redraw as l1_TextChanged, for l4.
    ''' </summary>
    Private Sub l4_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4.TextChanged
        With l4
            .Text = ""
            Select Case .Tag
                Case "1"
                    .Image = GetKockica("1")
                Case "2"
                    .Image = GetKockica("2")
                Case "3"
                    .Image = GetKockica("3")
                Case "4"
                    .Image = GetKockica("4")
                Case "5"
                    .Image = GetKockica("5")
                Case "6"
                    .Image = GetKockica("6")
                Case Else
                    .Image = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' Same Tag-driven redraw as l1_TextChanged, for l5.
    ''' </summary>
    Private Sub l5_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l5.TextChanged
        With l5
            .Text = ""
            Select Case .Tag
                Case "1"
                    .Image = GetKockica("1")
                Case "2"
                    .Image = GetKockica("2")
                Case "3"
                    .Image = GetKockica("3")
                Case "4"
                    .Image = GetKockica("4")
                Case "5"
                    .Image = GetKockica("5")
                Case "6"
                    .Image = GetKockica("6")
                Case Else
                    .Image = Nothing
            End Select
        End With
    End Sub

    ''' <summary>
    ''' When bPitaj is False, the close goes through unasked and the flag is set, so only later
    ''' closes ask for confirmation.
    ''' </summary>
    Private Sub fYamb4_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not bPitaj Then
            bPitaj = True
        Else
            Dim x As MsgBoxResult = MsgBox("Da li ste sigurni da želite da prekinete igru?", MsgBoxStyle.YesNo)
            ' Answering No cancels the close. Yes runs End, which stops the whole application at
            ' once rather than just closing this form.
            If x = MsgBoxResult.No Then
                e.Cancel = True
            Else
                End
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets the per-game state and applies the user settings for music, timer panel, player names
    ''' and die image set before the form is shown.
    ''' </summary>
    Private Sub fYamb4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any error jumps to the Err label, which reports it and restores the cursor, so a failure
        ' part-way leaves the remaining settings unapplied.
        On Error GoTo Err
        Cursor.Current = Cursors.WaitCursor
        ' Clears the game flags so that a form opened again does not carry state from an earlier
        ' game.
        bGameOver = False : Najava = False : Dirigovano = False : Upisano = False
        sPathIgre = "" : bUcitanaIgra = False : BrPoteza = 224
        pct2.Visible = False
        If My.Settings.Item("bMuzika") = True Then
            ' Dir returns an empty string when no file matches, so the player is only pointed at a
            ' file that exists; otherwise the user is told to pick another song.
            If Dir(My.Settings.Item("sURL"), FileAttribute.Normal) <> "" Then
                Player.URL = My.Settings.Item("sURL")
            Else
                MsgBox("Pozadinska pesma nije pronađena." & vbNewLine & "Izaberite drugu pesmu u opcijama!", MsgBoxStyle.Information)
            End If
        End If

        ' The timer panel is only hidden here, never shown, so it keeps its designer visibility
        ' when bVreme is True.
        If My.Settings.Item("bVreme") = False Then
            panVreme.Visible = False
        End If

        lPlayer.Text = My.Settings.Item("Player1") : lPlayer2.Text = My.Settings.Item("Player2")
        ' Picks the six image names that GetKockica presumably uses for die faces 1–6. A setting
        ' outside the listed values leaves kockica1–kockica6 as they were.
        Select Case My.Settings.Item("kockice")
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
        ' Restores the normal cursor on the success path. Exit Sub then stops execution from
        ' falling into the error handler below.
        Cursor.Current = Cursors.Default
        Exit Sub
' Shows the error text and restores the cursor. The form still opens, with whatever state was set
' before the failure.
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Cursor.Current = Cursors.Default
    End Sub

End Class
