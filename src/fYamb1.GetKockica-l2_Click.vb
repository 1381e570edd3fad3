' Supplies die-face images and moves values between two rows of label slots on the form: six lB
' slots and five l slots. GetKockica maps a face string "1" to "6" to an image. When the "kockice"
' setting is "custom", the image is loaded from a path kept in My.Settings; otherwise it is taken
' from the imgMain list by a key held in the kockica1 to kockica6 fields. Any error resets those
' fields and the setting to the built-in images. Each click handler calls sndPlay with
' "click.wav", moves the clicked slot's Tag into the first empty slot of the other row, and blanks
' the clicked slot. A slot counts as empty when its Tag equals "", so Tag is the state both rows
' share and Text only mirrors it.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Returns the image for one die face. For "1" to "6" the result comes from one of three
    ''' sources: a custom file, the fixed key "iN" when that file yields no image, or imgMain by the
    ''' key in the matching kockica field. Other strings match no case and return Nothing.
    ''' </summary>
    Private Function GetKockica(ByVal sKockica As String) As Image
        On Error GoTo lGreska
        GetKockica = Nothing
        Select Case sKockica
            Case "1"
                If My.Settings("kockice") = "custom" Then
                    ' The file path comes from the setting named custom plus the face digit.
                    ' ImageLocation plus Load reads the file synchronously into the imgTemp
                    ' control, and any load failure jumps to lGreska.
                    imgTemp.ImageLocation = My.Settings("custom1")
                    imgTemp.Load()
                    ' On success the function value is already set here and no Return follows, so
                    ' execution leaves the Select and ends at Exit Function.
                    GetKockica = imgTemp.Image
                    ' When the control holds no image, the fallback uses the fixed key "i1" rather
                    ' than kockica1, so a remapped key does not affect this path.
                    If GetKockica Is Nothing Then Return imgMain.Images("i1")
                Else
                    ' Outside custom mode the key in kockica1 chooses the image, so changing that
                    ' field swaps the picture for face "1".
                    Return imgMain.Images(kockica1)
                End If
            Case "2"
                If My.Settings("kockice") = "custom" Then
                    ' Same pattern as face "1", with setting custom2 and fallback key "i2"; the
                    ' remaining cases follow it with the digits 3 to 6.
                    imgTemp.ImageLocation = My.Settings("custom2")
                    imgTemp.Load()
                    GetKockica = imgTemp.Image
                    If GetKockica Is Nothing Then Return imgMain.Images("i2")
                Else
                    Return imgMain.Images(kockica2)
                End If
            Case "3"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom3")
                    imgTemp.Load()
                    GetKockica = imgTemp.Image
                    If GetKockica Is Nothing Then Return imgMain.Images("i3")
                Else
                    Return imgMain.Images(kockica3)
                End If
            Case "4"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom4")
                    imgTemp.Load()
                    GetKockica = imgTemp.Image
                    If GetKockica Is Nothing Then Return imgMain.Images("i4")
                Else
                    Return imgMain.Images(kockica4)
                End If
            Case "5"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom5")
                    imgTemp.Load()
                    GetKockica = imgTemp.Image
                    If GetKockica Is Nothing Then Return imgMain.Images("i5")
                Else
                    Return imgMain.Images(kockica5)
                End If
            Case "6"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom6")
                    imgTemp.Load()
                    GetKockica = imgTemp.Image
                    If GetKockica Is Nothing Then Return imgMain.Images("i6")
                Else
                    Return imgMain.Images(kockica6)
                End If
        End Select
        ' Without this exit, a face whose custom image loaded would run on into the handler below
        ' and reset every setting.
        Exit Function
lGreska:
        ' Reached on any runtime error above, for example a missing or unreadable custom file; the
        ' error text is shown before the reset.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        ' Setting kockice to "1" means later calls no longer match "custom" and skip file loading.
        ' Restoring the six keys to "i1" to "i6" makes the non-custom branch use the built-in
        ' images.
        My.Settings("kockice") = "1"
        kockica1 = "i1"
        kockica2 = "i2"
        kockica3 = "i3"
        kockica4 = "i4"
        kockica5 = "i5"
        kockica6 = "i6"
        ' After the reset the face is looked up again from imgMain, so a failed custom face "3"
        ' still returns the image under "i3".
        Select Case sKockica
            Case "1"
                Return imgMain.Images(kockica1)
            Case "2"
                Return imgMain.Images(kockica2)
            Case "3"
                Return imgMain.Images(kockica3)
            Case "4"
                Return imgMain.Images(kockica4)
            Case "5"
                Return imgMain.Images(kockica5)
            Case "6"
                ' Assigning instead of returning gives the same result, since End Function follows
                ' directly and returns GetKockica.
                GetKockica = imgMain.Images(kockica6)
        End Select
    End Function
    ''' <summary>
    ''' Moves lB1's value to the first empty l slot, checked in order l1 to l5. For example, with l1
    ''' and l2 filled and l3 empty, clicking lB1 holding "4" puts "4" into l3's Tag and Text and
    ''' blanks lB1. If all five l slots are filled, nothing moves and lB1 keeps its value.
    ''' </summary>
    Private Sub lB1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB1.Click
        ' Errors, including any raised by sndPlay, are skipped line by line, so the move below
        ' still runs.
        On Error Resume Next
        sndPlay("click.wav")
        ' Clicking an empty lB1 while l1 is empty copies "" into l1, which stays empty; the only
        ' visible change is that lB1's Text and Image are cleared.
        If l1.Tag = "" Then
            ' The Tag carries the value and is what later empty checks read. Text is set from the
            ' same Tag so the slot displays it.
            l1.Tag = lB1.Tag
            l1.Text = lB1.Tag
            lB1.Text = ""
            lB1.Tag = ""
            ' The Image is cleared as well, so the emptied slot shows no picture.
            lB1.Image = Nothing
        ElseIf l2.Tag = "" Then
            l2.Tag = lB1.Tag
            l2.Text = lB1.Tag
            lB1.Text = ""
            lB1.Tag = ""
            lB1.Image = Nothing
        ElseIf l3.Tag = "" Then
            l3.Tag = lB1.Tag
            l3.Text = lB1.Tag
            lB1.Text = ""
            lB1.Tag = ""
            lB1.Image = Nothing
        ElseIf l4.Tag = "" Then
            l4.Tag = lB1.Tag
            l4.Text = lB1.Tag
            lB1.Text = ""
            lB1.Tag = ""
            lB1.Image = Nothing
        ElseIf l5.Tag = "" Then
            l5.Tag = lB1.Tag
            l5.Text = lB1.Tag
            lB1.Text = ""
            lB1.Tag = ""
            lB1.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same move as lB1_Click for lB2, with the same l1-to-l5 search order and no change when all
    ''' five are filled.
    ''' </summary>
    Private Sub lB2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB2.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l1.Tag = "" Then
            l1.Tag = lB2.Tag
            l1.Text = lB2.Tag
            lB2.Text = ""
            lB2.Tag = ""
            lB2.Image = Nothing
        ElseIf l2.Tag = "" Then
            l2.Tag = lB2.Tag
            l2.Text = lB2.Tag
            lB2.Text = ""
            lB2.Tag = ""
            lB2.Image = Nothing
        ElseIf l3.Tag = "" Then
            l3.Tag = lB2.Tag
            l3.Text = lB2.Tag
            lB2.Text = ""
            lB2.Tag = ""
            lB2.Image = Nothing
        ElseIf l4.Tag = "" Then
            l4.Tag = lB2.Tag
            l4.Text = lB2.Tag
            lB2.Text = ""
            lB2.Tag = ""
            lB2.Image = Nothing
        ElseIf l5.Tag = "" Then
            l5.Tag = lB2.Tag
            l5.Text = lB2.Tag
            lB2.Text = ""
            lB2.Tag = ""
            lB2.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same move for lB3; the first empty l slot wins, so the order of clicks decides where each
    ''' value lands.
    ''' </summary>
    Private Sub lB3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB3.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l1.Tag = "" Then
            l1.Tag = lB3.Tag
            l1.Text = lB3.Tag
            lB3.Text = ""
            lB3.Tag = ""
            lB3.Image = Nothing
        ElseIf l2.Tag = "" Then
            l2.Tag = lB3.Tag
            l2.Text = lB3.Tag
            lB3.Text = ""
            lB3.Tag = ""
            lB3.Image = Nothing
        ElseIf l3.Tag = "" Then
            l3.Tag = lB3.Tag
            l3.Text = lB3.Tag
            lB3.Text = ""
            lB3.Tag = ""
            lB3.Image = Nothing
        ElseIf l4.Tag = "" Then
            l4.Tag = lB3.Tag
            l4.Text = lB3.Tag
            lB3.Text = ""
            lB3.Tag = ""
            lB3.Image = Nothing
        ElseIf l5.Tag = "" Then
            l5.Tag = lB3.Tag
            l5.Text = lB3.Tag
            lB3.Text = ""
            lB3.Tag = ""
            lB3.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same move for lB4, blanking its Tag, Text and Image only after the value has been copied.
    ''' </summary>
    Private Sub lB4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB4.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l1.Tag = "" Then
            l1.Tag = lB4.Tag
            l1.Text = lB4.Tag
            lB4.Text = ""
            lB4.Tag = ""
            lB4.Image = Nothing
        ElseIf l2.Tag = "" Then
            l2.Tag = lB4.Tag
            l2.Text = lB4.Tag
            lB4.Text = ""
            lB4.Tag = ""
            lB4.Image = Nothing
        ElseIf l3.Tag = "" Then
            l3.Tag = lB4.Tag
            l3.Text = lB4.Tag
            lB4.Text = ""
            lB4.Tag = ""
            lB4.Image = Nothing
        ElseIf l4.Tag = "" Then
            l4.Tag = lB4.Tag
            l4.Text = lB4.Tag
            lB4.Text = ""
            lB4.Tag = ""
            lB4.Image = Nothing
        ElseIf l5.Tag = "" Then
            l5.Tag = lB4.Tag
            l5.Text = lB4.Tag
            lB4.Text = ""
            lB4.Tag = ""
            lB4.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same move for lB5 into the first free slot among l1 to l5.
    ''' </summary>
    Private Sub lB5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB5.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l1.Tag = "" Then
            l1.Tag = lB5.Tag
            l1.Text = lB5.Tag
            lB5.Text = ""
            lB5.Tag = ""
            lB5.Image = Nothing
        ElseIf l2.Tag = "" Then
            l2.Tag = lB5.Tag
            l2.Text = lB5.Tag
            lB5.Text = ""
            lB5.Tag = ""
            lB5.Image = Nothing
        ElseIf l3.Tag = "" Then
            l3.Tag = lB5.Tag
            l3.Text = lB5.Tag
            lB5.Text = ""
            lB5.Tag = ""
            lB5.Image = Nothing
        ElseIf l4.Tag = "" Then
            l4.Tag = lB5.Tag
            l4.Text = lB5.Tag
            lB5.Text = ""
            lB5.Tag = ""
            lB5.Image = Nothing
        ElseIf l5.Tag = "" Then
            l5.Tag = lB5.Tag
            l5.Text = lB5.Tag
            lB5.Text = ""
            lB5.Tag = ""
            lB5.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same move for lB6; with l1 to l5 all holding values, lB6 is left unchanged.
    ''' </summary>
    Private Sub lB6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB6.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l1.Tag = "" Then
            l1.Tag = lB6.Tag
            l1.Text = lB6.Tag
            lB6.Text = ""
            lB6.Tag = ""
            lB6.Image = Nothing
        ElseIf l2.Tag = "" Then
            l2.Tag = lB6.Tag
            l2.Text = lB6.Tag
            lB6.Text = ""
            lB6.Tag = ""
            lB6.Image = Nothing
        ElseIf l3.Tag = "" Then
            l3.Tag = lB6.Tag
            l3.Text = lB6.Tag
            lB6.Text = ""
            lB6.Tag = ""
            lB6.Image = Nothing
        ElseIf l4.Tag = "" Then
            l4.Tag = lB6.Tag
            l4.Text = lB6.Tag
            lB6.Text = ""
            lB6.Tag = ""
            lB6.Image = Nothing
        ElseIf l5.Tag = "" Then
            l5.Tag = lB6.Tag
            l5.Text = lB6.Tag
            lB6.Text = ""
            lB6.Tag = ""
            lB6.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Reverse move: l1's Tag goes to the first empty lB slot in order lB1 to lB6, and l1 is
    ''' blanked. Only Tag and Text are assigned on the target, so the value is shown as text; its
    ''' Image is not set here. With all six lB slots filled, l1 keeps its value.
    ''' </summary>
    Private Sub l1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l1.Click
        On Error Resume Next
        sndPlay("click.wav")
        If lB1.Tag = "" Then
            lB1.Tag = l1.Tag
            lB1.Text = l1.Tag
            ' l1.Tag is cleared only after it has been copied into the target; clearing it first
            ' would move an empty string.
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        ElseIf lB2.Tag = "" Then
            lB2.Tag = l1.Tag
            lB2.Text = l1.Tag
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        ElseIf lB3.Tag = "" Then
            lB3.Tag = l1.Tag
            lB3.Text = l1.Tag
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        ElseIf lB4.Tag = "" Then
            lB4.Tag = l1.Tag
            lB4.Text = l1.Tag
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        ElseIf lB5.Tag = "" Then
            lB5.Tag = l1.Tag
            lB5.Text = l1.Tag
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        ElseIf lB6.Tag = "" Then
            lB6.Tag = l1.Tag
            lB6.Text = l1.Tag
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        End If

    End Sub
    ''' <summary>
    ''' Same as l1_Click for l2. Because both handlers search from lB1, a value sent back fills the
    ''' lowest free lB slot, not necessarily the slot it came from.
    ''' </summary>
    Private Sub l2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l2.Click
        On Error Resume Next
        sndPlay("click.wav")
        If lB1.Tag = "" Then
            lB1.Tag = l2.Tag
            lB1.Text = l2.Tag
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        ElseIf lB2.Tag = "" Then
            lB2.Tag = l2.Tag
            lB2.Text = l2.Tag
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        ElseIf lB3.Tag = "" Then
            lB3.Tag = l2.Tag
            lB3.Text = l2.Tag
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        ElseIf lB4.Tag = "" Then
            lB4.Tag = l2.Tag
            lB4.Text = l2.Tag
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        ElseIf lB5.Tag = "" Then
            lB5.Tag = l2.Tag
            lB5.Text = l2.Tag
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        ElseIf lB6.Tag = "" Then
            ' lB6 is the last slot checked, so it receives l2's value only when lB1 to lB5 are all
            ' filled.
            lB6.Tag = l2.Tag
            lB6.Text = l2.Tag
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        End If

    End Sub
End Class
