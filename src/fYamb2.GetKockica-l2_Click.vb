' Supplies the pictures for the values "1" to "6" and moves values between two groups of clickable
' controls. GetKockica picks each picture from the file named in a custom setting when the
' "kockice" setting is "custom", and otherwise from the imgMain image list under the key held in
' kockica1 through kockica6. On any error it resets those keys to "i1" through "i6". The lB1–lB6
' handlers send their Tag value to the first of l1–l5 whose Tag is empty, and l1_Click and
' l2_Click send a value back to the first empty one of lB1–lB6. On both sides Tag holds the value
' and an empty Tag marks a free slot, so each move clears the source's Tag, Text and Image.
Partial Public Class fYamb2
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' In custom mode imgTemp loads the file named by the matching "customN" setting and returns
	''' the resulting Image. If that load leaves no image, the default key "iN" is used instead.
	''' Otherwise the current key in kockicaN selects from imgMain.
	''' </summary>
	Private Function GetKockica(ByVal sKockica As String) As Image 'Ova funkcija ke vrati sliki. Vo sekoi vo zavisnost od postavkite. ;)
	' Any runtime error jumps to ErrHandl, such as imgTemp.Load throwing for a custom path that
	' cannot be read. A bad path therefore ends in a built-in image rather than an exception for
	' the caller.
	On Error GoTo ErrHandl
		Dim WorkingImage As Image = Nothing
		Select Case sKockica
			Case "1"
				' Any setting value other than "custom" takes the image-list branch below.
				If My.Settings("kockice") = "custom" Then
					imgTemp.ImageLocation = My.Settings("custom1")
					imgTemp.Load()
					WorkingImage = imgTemp.Image
					' This guard keeps a load that produced no image from returning Nothing.
					If WorkingImage Is Nothing Then
						Return imgMain.Images("i1")
					End If
				Else
					Return imgMain.Images(kockica1)
				End If
			' Cases "2" to "6" repeat the same steps with their own setting name, default key and
			' kockica field.
			Case "2"
				If My.Settings("kockice") = "custom" Then
					imgTemp.ImageLocation = My.Settings("custom2")
					imgTemp.Load()
					WorkingImage = imgTemp.Image
					If WorkingImage Is Nothing Then
						Return imgMain.Images("i2")
					End If
				Else
					Return imgMain.Images(kockica2)
				End If
			Case "3"
				If My.Settings("kockice") = "custom" Then
					imgTemp.ImageLocation = My.Settings("custom3")
					imgTemp.Load()
					WorkingImage = imgTemp.Image
					If WorkingImage Is Nothing Then
						Return imgMain.Images("i3")
					End If
				Else
					Return imgMain.Images(kockica3)
				End If
			Case "4"
				If My.Settings("kockice") = "custom" Then
					imgTemp.ImageLocation = My.Settings("custom4")
					imgTemp.Load()
					WorkingImage = imgTemp.Image
					If WorkingImage Is Nothing Then
						Return imgMain.Images("i4")
					End If
				Else
					Return imgMain.Images(kockica4)
				End If
			Case "5"
				If My.Settings("kockice") = "custom" Then
					imgTemp.ImageLocation = My.Settings("custom5")
					imgTemp.Load()
					WorkingImage = imgTemp.Image
					If WorkingImage Is Nothing Then
						Return imgMain.Images("i5")
					End If
				Else
					Return imgMain.Images(kockica5)
				End If
			Case "6"
				If My.Settings("kockice") = "custom" Then
					imgTemp.ImageLocation = My.Settings("custom6")
					imgTemp.Load()
					WorkingImage = imgTemp.Image
					If WorkingImage Is Nothing Then
						Return imgMain.Images("i6")
					End If
				Else
					Return imgMain.Images(kockica6)
				End If
		End Select
		' Reached by a custom branch whose load produced an image, or by a value outside "1" to
		' "6" that matched no case.
		Return WorkingImage
' The handler shows the error text, moves the "kockice" setting off "custom" and restores every
' kockicaN key to its default. Later calls then take the image-list path. Example: a bad custom3
' path on a call with "3" shows the message and returns imgMain.Images("i3").
ErrHandl:
		MsgBox(Err.Description, MsgBoxStyle.Critical)
		My.Settings("kockice") = "1"
		kockica1 = "i1"
		kockica2 = "i2"
		kockica3 = "i3"
		kockica4 = "i4"
		kockica5 = "i5"
		kockica6 = "i6"
		' Same value-to-key mapping as above, now using the restored defaults. Case "6" stores its
		' image and returns it after the Select.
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
				WorkingImage = imgMain.Images(kockica6)
		End Select
		Return WorkingImage
	End Function

	''' <summary>
	''' Checks l1 to l5 in order and moves lB1's value into the first one whose Tag is empty. The
	''' value is written to both Tag and Text, and then lB1 is emptied. If all five are taken,
	''' nothing moves.
	''' </summary>
	Private Sub lB1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB1.Click
		' With Resume Next a failing statement, such as the sound call, is skipped silently and
		' the remaining steps still run.
		On Error Resume Next
		sndPlay("click.wav")
		' Example: if l1 and l2 hold values and l3 is empty, lB1's value goes to l3. A Tag that
		' was never set also counts as empty in this comparison.
		If l1.Tag = "" Then
			l1.Tag = lB1.Tag
			l1.Text = lB1.Tag
			lB1.Text = ""
			lB1.Tag = ""
			' Only Text and Tag are set on the receiving control. The source's Image is cleared.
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
		Else
		End If
	End Sub

	''' <summary>
	''' Same steps as lB1_Click, applied to lB2.
	''' </summary>
	Private Sub lB2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB2.Click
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
		Else
		End If
	End Sub

	''' <summary>
	''' Same steps as lB1_Click, applied to lB3.
	''' </summary>
	Private Sub lB3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB3.Click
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
		Else
		End If
	End Sub

	''' <summary>
	''' Same steps as lB1_Click, applied to lB4.
	''' </summary>
	Private Sub lB4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB4.Click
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
		Else
		End If
	End Sub

	''' <summary>
	''' Same steps as lB1_Click, applied to lB5.
	''' </summary>
	Private Sub lB5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB5.Click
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
		Else
		End If
	End Sub

	''' <summary>
	''' Same steps as lB1_Click, applied to lB6.
	''' </summary>
	Private Sub lB6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB6.Click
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
		Else
		End If
	End Sub

	''' <summary>
	''' Reverse move: checks lB1 to lB6 in order and gives l1's value to the first one whose Tag is
	''' empty, then clears l1. If l1 is itself empty, an empty value is written into that slot, so
	''' no value moves. If all six slots are taken, nothing changes.
	''' </summary>
	Private Sub l1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l1.Click
		On Error Resume Next
		sndPlay("click.wav")
		If lB1.Tag = "" Then
			lB1.Tag = l1.Tag
			lB1.Text = l1.Tag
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
		Else
		End If
	End Sub

	''' <summary>
	''' Same steps as l1_Click, moving l2's value back to the first free control among lB1 to lB6.
	''' </summary>
	Private Sub l2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l2.Click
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
			lB6.Tag = l2.Tag
			lB6.Text = l2.Tag
			l2.Tag = ""
			l2.Text = ""
			l2.Image = Nothing
		Else
		End If
	End Sub
End Class
