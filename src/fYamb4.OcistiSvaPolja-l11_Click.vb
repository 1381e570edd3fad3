' Moves dice values between two rows of labels and supplies die pictures. Each value lives in a
' label's Tag, and the label's Text repeats it as a string. Clicking lB11–lB16 sends the value to
' the first free slot of l11–l15, and clicking l11 sends it back to the first free slot of
' lB11–lB16; the source is emptied only when a free slot exists. OcistiSvaPolja resets these rows
' and the matching l2x/lB2x rows so every slot reads as free again. GetKockica turns a face value
' "1"–"6" into an image from custom files or the imgMain list, falling back to built-in keys after
' an error. CheckDirigovana looks for blanks among fourteen l1N labels.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

#End Region

    ''' <summary>
    ''' Empties l11–l15 and l21–l25 (five slots each) and lB11–lB16 and lB21–lB26 (six each),
    ''' clearing Text, Tag and Image of every one. The Tag matters most: the click handlers treat a
    ''' slot as free only when its Tag is "", so a leftover Tag would block moves into that slot.
    ''' Under On Error Resume Next a failing assignment is skipped and the remaining labels are
    ''' still cleared.
    ''' </summary>
    Private Sub OcistiSvaPolja()
        ' PROC:         OcistiSvaPolja
        ' DESC:         Ciscenje polja' pri bacanju sve ponovo
        On Error Resume Next

        l11.Text = "" : l11.Tag = ""
        l12.Text = "" : l12.Tag = ""
        l13.Text = "" : l13.Tag = ""
        l14.Text = "" : l14.Tag = ""
        l15.Text = "" : l15.Tag = ""

        ' Clearing Text does not remove a picture already set on the label, so each Image is reset
        ' on its own.
        l11.Image = Nothing
        l12.Image = Nothing
        l13.Image = Nothing
        l14.Image = Nothing
        l15.Image = Nothing

        lB11.Text = "" : lB11.Tag = ""
        lB12.Text = "" : lB12.Tag = ""
        lB13.Text = "" : lB13.Tag = ""
        lB14.Text = "" : lB14.Tag = ""
        lB15.Text = "" : lB15.Tag = ""
        lB16.Text = "" : lB16.Tag = ""

        lB11.Image = Nothing
        lB12.Image = Nothing
        lB13.Image = Nothing
        lB14.Image = Nothing
        lB15.Image = Nothing
        lB16.Image = Nothing

        l21.Text = "" : l21.Tag = ""
        l22.Text = "" : l22.Tag = ""
        l23.Text = "" : l23.Tag = ""
        l24.Text = "" : l24.Tag = ""
        l25.Text = "" : l25.Tag = ""

        l21.Image = Nothing
        l22.Image = Nothing
        l23.Image = Nothing
        l24.Image = Nothing
        l25.Image = Nothing

        lB21.Text = "" : lB21.Tag = ""
        lB22.Text = "" : lB22.Tag = ""
        lB23.Text = "" : lB23.Tag = ""
        lB24.Text = "" : lB24.Tag = ""
        lB25.Text = "" : lB25.Tag = ""
        lB26.Text = "" : lB26.Tag = ""

        lB21.Image = Nothing
        lB22.Image = Nothing
        lB23.Image = Nothing
        lB24.Image = Nothing
        lB25.Image = Nothing
        lB26.Image = Nothing

    End Sub

    ''' <summary>
    ''' Returns True when at least one of the fourteen l1N labels has blank Text, and False only
    ''' when all fourteen hold something. For example, all filled except l1NKare gives True. Every
    ''' check runs; a later blank just sets True again, and none of them can set it back to False.
    ''' </summary>
    Private Function CheckDirigovana() As Boolean
        ' PROC:         CheckDirigovana
        ' RETURNS:      Boolean (true ako postoji dirigovana)
        ' DESC:         Postoji li vec dirigovana ili oba player ista
        On Error Resume Next

        ' Starts False, so the result stays False only if none of the checks below fires.
        Dim bTemp As Boolean = False

        If l1N1.Text = "" Then bTemp = True
        If l1N2.Text = "" Then bTemp = True
        If l1N3.Text = "" Then bTemp = True
        If l1N4.Text = "" Then bTemp = True
        If l1N5.Text = "" Then bTemp = True
        If l1N6.Text = "" Then bTemp = True
        If l1NMax.Text = "" Then bTemp = True
        If l1NMin.Text = "" Then bTemp = True

        If l1N2para.Text = "" Then bTemp = True
        If l1NTriling.Text = "" Then bTemp = True
        If l1NKenta.Text = "" Then bTemp = True
        If l1NFul.Text = "" Then bTemp = True
        If l1NKare.Text = "" Then bTemp = True
        If l1NYamb.Text = "" Then bTemp = True

        Return bTemp
    End Function

    ''' <summary>
    ''' Maps a face value "1" to "6" to an Image; any other string, "" included, matches no Case and
    ''' the function returns Nothing. The setting "kockice" picks the source: "custom" loads the
    ''' file whose path is in setting custom1..custom6, anything else uses the imgMain key held in
    ''' the field kockica1..kockica6.
    ''' </summary>
    Private Function GetKockica(ByVal sKockica As String) As Image
        ' PROC:         GetKockica
        ' PARAMETERS:   kockica labela iz koje
        ' RETURNS:      slika
        ' DESC:         uzmi sliku
        On Error GoTo er
        Dim imgNew As Image = Nothing
        Select Case sKockica
            Case "1"
                ' Each custom branch points the imgTemp control at the path, loads it and takes
                ' its Image; if that Image is Nothing, the built-in key for the same face
                ' ("i1".."i6") is used instead. If loading raises an error, control jumps to er.
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom1")
                    imgTemp.Load()
                    imgNew = imgTemp.Image
                    If imgNew Is Nothing Then imgNew = imgMain.Images.Item("i1")
                Else : imgNew = imgMain.Images.Item(kockica1)
                End If
            Case "2"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom2")
                    imgTemp.Load()
                    imgNew = imgTemp.Image
                    If imgNew Is Nothing Then imgNew = imgMain.Images.Item("i2")
                Else : imgNew = imgMain.Images.Item(kockica2)
                End If
            Case "3"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom3")
                    imgTemp.Load()
                    imgNew = imgTemp.Image
                    If imgNew Is Nothing Then imgNew = imgMain.Images.Item("i3")
                Else : imgNew = imgMain.Images.Item(kockica3)
                End If
            Case "4"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom4")
                    imgTemp.Load()
                    imgNew = imgTemp.Image
                    If imgNew Is Nothing Then imgNew = imgMain.Images.Item("i4")
                Else : imgNew = imgMain.Images.Item(kockica4)
                End If
            Case "5"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom5")
                    imgTemp.Load()
                    imgNew = imgTemp.Image
                    If imgNew Is Nothing Then imgNew = imgMain.Images.Item("i5")
                Else : imgNew = imgMain.Images.Item(kockica5)
                End If
            Case "6"
                If My.Settings("kockice") = "custom" Then
                    imgTemp.ImageLocation = My.Settings("custom6")
                    imgTemp.Load()
                    imgNew = imgTemp.Image
                    If imgNew Is Nothing Then imgNew = imgMain.Images.Item("i6")
                Else : imgNew = imgMain.Images.Item(kockica6)
                End If
        End Select
        ' The normal exit, so the code under er runs only after an error has jumped there.
        Return imgNew
' Error path, traced for sKockica "3" with custom pictures and a failed load: the message is
' shown, "kockice" becomes "1", all six kockica keys go back to "i1".."i6", and imgMain key "i3"
' is returned. Because the setting is changed, later calls take the non-custom branch.
er:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        My.Settings("kockice") = "1"
        kockica1 = "i1"
        kockica2 = "i2"
        kockica3 = "i3"
        kockica4 = "i4"
        kockica5 = "i5"
        kockica6 = "i6"
        Select Case sKockica
            Case "1"
                Return imgMain.Images.Item(kockica1)
            Case "2"
                Return imgMain.Images.Item(kockica2)
            Case "3"
                Return imgMain.Images.Item(kockica3)
            Case "4"
                Return imgMain.Images.Item(kockica4)
            Case "5"
                Return imgMain.Images.Item(kockica5)
            Case "6"
                Return imgMain.Images.Item(kockica6)
        End Select

        Return imgNew
    End Function

    ''' <summary>
    ''' Moves lB11's value into the first of l11, l12, l13, l14, l15 whose Tag is empty, checked in
    ''' that order; Text gets the same value and lB11 loses its Text, Tag and picture. The target's
    ''' Image is not set here. If all five targets are full nothing moves, though the click sound
    ''' still plays. Clicking an empty lB11 copies an empty Tag into a free slot, so nothing visibly
    ''' changes.
    ''' </summary>
    Private Sub lB11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB11.Click
        ' PROC:         lB11_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele gore
        On Error Resume Next

        Call sndPlay("click.wav")
        ' Tag, not Text, decides whether a slot is free; an unset Tag (Nothing) also compares
        ' equal to "" in this comparison.
        If l11.Tag = "" Then
            l11.Tag = lB11.Tag
            l11.Text = CStr(lB11.Tag)
            lB11.Text = "" : lB11.Tag = ""
            lB11.Image = Nothing
        ElseIf l12.Tag = "" Then
            l12.Tag = lB11.Tag
            l12.Text = CStr(lB11.Tag)
            lB11.Text = "" : lB11.Tag = ""
            lB11.Image = Nothing
        ElseIf l13.Tag = "" Then
            l13.Tag = lB11.Tag
            l13.Text = CStr(lB11.Tag)
            lB11.Text = "" : lB11.Tag = ""
            lB11.Image = Nothing
        ElseIf l14.Tag = "" Then
            l14.Tag = lB11.Tag
            l14.Text = CStr(lB11.Tag)
            lB11.Text = "" : lB11.Tag = ""
            lB11.Image = Nothing
        ElseIf l15.Tag = "" Then
            l15.Tag = lB11.Tag
            l15.Text = CStr(lB11.Tag)
            lB11.Text = "" : lB11.Tag = ""
            lB11.Image = Nothing
        Else
        End If

    End Sub

    ''' <summary>
    ''' Same move as lB11_Click for lB12; for example with l11 and l12 filled and lB12 holding 4,
    ''' the 4 lands in l13 and lB12 is emptied.
    ''' </summary>
    Private Sub lB12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB12.Click
        ' PROC:         lB12_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele gore
        On Error Resume Next

        Call sndPlay("click.wav")
        If l11.Tag = "" Then
            l11.Tag = lB12.Tag
            l11.Text = CStr(lB12.Tag)
            lB12.Text = "" : lB12.Tag = ""
            lB12.Image = Nothing
        ElseIf l12.Tag = "" Then
            l12.Tag = lB12.Tag
            l12.Text = CStr(lB12.Tag)
            lB12.Text = "" : lB12.Tag = ""
            lB12.Image = Nothing
        ElseIf l13.Tag = "" Then
            l13.Tag = lB12.Tag
            l13.Text = CStr(lB12.Tag)
            lB12.Text = "" : lB12.Tag = ""
            lB12.Image = Nothing
        ElseIf l14.Tag = "" Then
            l14.Tag = lB12.Tag
            l14.Text = CStr(lB12.Tag)
            lB12.Text = "" : lB12.Tag = ""
            lB12.Image = Nothing
        ElseIf l15.Tag = "" Then
            l15.Tag = lB12.Tag
            l15.Text = CStr(lB12.Tag)
            lB12.Text = "" : lB12.Tag = ""
            lB12.Image = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same first-free-slot move for lB13 into l11–l15.
    ''' </summary>
    Private Sub lB13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB13.Click
        ' PROC:         lB13_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele gore
        On Error Resume Next

        Call sndPlay("click.wav")
        If l11.Tag = "" Then
            l11.Tag = lB13.Tag
            l11.Text = CStr(lB13.Tag)
            lB13.Text = "" : lB13.Tag = ""
            lB13.Image = Nothing
        ElseIf l12.Tag = "" Then
            l12.Tag = lB13.Tag
            l12.Text = CStr(lB13.Tag)
            lB13.Text = "" : lB13.Tag = ""
            lB13.Image = Nothing
        ElseIf l13.Tag = "" Then
            l13.Tag = lB13.Tag
            l13.Text = CStr(lB13.Tag)
            lB13.Text = "" : lB13.Tag = ""
            lB13.Image = Nothing
        ElseIf l14.Tag = "" Then
            l14.Tag = lB13.Tag
            l14.Text = CStr(lB13.Tag)
            lB13.Text = "" : lB13.Tag = ""
            lB13.Image = Nothing
        ElseIf l15.Tag = "" Then
            l15.Tag = lB13.Tag
            l15.Text = CStr(lB13.Tag)
            lB13.Text = "" : lB13.Tag = ""
            lB13.Image = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same first-free-slot move for lB14 into l11–l15.
    ''' </summary>
    Private Sub lB14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB14.Click
        ' PROC:         lB14_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele gore
        On Error Resume Next

        Call sndPlay("click.wav")
        If l11.Tag = "" Then
            l11.Tag = lB14.Tag
            l11.Text = CStr(lB14.Tag)
            lB14.Text = "" : lB14.Tag = ""
            lB14.Image = Nothing
        ElseIf l12.Tag = "" Then
            l12.Tag = lB14.Tag
            l12.Text = CStr(lB14.Tag)
            lB14.Text = "" : lB14.Tag = ""
            lB14.Image = Nothing
        ElseIf l13.Tag = "" Then
            l13.Tag = lB14.Tag
            l13.Text = CStr(lB14.Tag)
            lB14.Text = "" : lB14.Tag = ""
            lB14.Image = Nothing
        ElseIf l14.Tag = "" Then
            l14.Tag = lB14.Tag
            l14.Text = CStr(lB14.Tag)
            lB14.Text = "" : lB14.Tag = ""
            lB14.Image = Nothing
        ElseIf l15.Tag = "" Then
            l15.Tag = lB14.Tag
            l15.Text = CStr(lB14.Tag)
            lB14.Text = "" : lB14.Tag = ""
            lB14.Image = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same first-free-slot move for lB15 into l11–l15.
    ''' </summary>
    Private Sub lB15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB15.Click
        ' PROC:         lB15_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele gore
        On Error Resume Next

        Call sndPlay("click.wav")
        If l11.Tag = "" Then
            l11.Tag = lB15.Tag
            l11.Text = CStr(lB15.Tag)
            lB15.Text = "" : lB15.Tag = ""
            lB15.Image = Nothing
        ElseIf l12.Tag = "" Then
            l12.Tag = lB15.Tag
            l12.Text = CStr(lB15.Tag)
            lB15.Text = "" : lB15.Tag = ""
            lB15.Image = Nothing
        ElseIf l13.Tag = "" Then
            l13.Tag = lB15.Tag
            l13.Text = CStr(lB15.Tag)
            lB15.Text = "" : lB15.Tag = ""
            lB15.Image = Nothing
        ElseIf l14.Tag = "" Then
            l14.Tag = lB15.Tag
            l14.Text = CStr(lB15.Tag)
            lB15.Text = "" : lB15.Tag = ""
            lB15.Image = Nothing
        ElseIf l15.Tag = "" Then
            l15.Tag = lB15.Tag
            l15.Text = CStr(lB15.Tag)
            lB15.Text = "" : lB15.Tag = ""
            lB15.Image = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Same first-free-slot move for lB16; since the lower row has six labels and the upper only
    ''' five, a sixth value stays here when l11–l15 are all full.
    ''' </summary>
    Private Sub lB16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB16.Click
        ' PROC:         lB16_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele gore
        On Error Resume Next

        Call sndPlay("click.wav")
        If l11.Tag = "" Then
            l11.Tag = lB16.Tag
            l11.Text = CStr(lB16.Tag)
            lB16.Text = "" : lB16.Tag = ""
            lB16.Image = Nothing
        ElseIf l12.Tag = "" Then
            l12.Tag = lB16.Tag
            l12.Text = CStr(lB16.Tag)
            lB16.Text = "" : lB16.Tag = ""
            lB16.Image = Nothing
        ElseIf l13.Tag = "" Then
            l13.Tag = lB16.Tag
            l13.Text = CStr(lB16.Tag)
            lB16.Text = "" : lB16.Tag = ""
            lB16.Image = Nothing
        ElseIf l14.Tag = "" Then
            l14.Tag = lB16.Tag
            l14.Text = CStr(lB16.Tag)
            lB16.Text = "" : lB16.Tag = ""
            lB16.Image = Nothing
        ElseIf l15.Tag = "" Then
            l15.Tag = lB16.Tag
            l15.Text = CStr(lB16.Tag)
            lB16.Text = "" : lB16.Tag = ""
            lB16.Image = Nothing
        Else
        End If
    End Sub

    ''' <summary>
    ''' Reverse move: l11's value goes to the first of lB11..lB16 with an empty Tag, and l11 is
    ''' emptied with its picture. With six targets the move fails only when all six hold values, in
    ''' which case l11 keeps its value. Clicking an empty l11 places "" in the first free slot,
    ''' which changes nothing.
    ''' </summary>
    Private Sub l11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l11.Click
        ' PROC:         l11_Click
        ' PARAMETERS:   standardno
        ' DESC:         prebaci bacanje sa labele dole
        On Error Resume Next

        Call sndPlay("click.wav")
        ' Only when lBacanje.Tag equals "2" is the l1 label cleared (Tag, Text and Image) before
        ' the move; with any other Tag it is left untouched.
        If lBacanje.Tag = "2" Then
            With l1
                .Tag = "" : .Text = "" : .Image = Nothing
            End With
        End If
        If lB11.Tag = "" Then
            lB11.Tag = l11.Tag
            lB11.Text = CStr(l11.Tag)
            l11.Tag = "" : l11.Text = ""
            l11.Image = Nothing
        ElseIf lB12.Tag = "" Then
            lB12.Tag = l11.Tag
            lB12.Text = CStr(l11.Tag)
            l11.Tag = "" : l11.Text = ""
            l11.Image = Nothing
        ElseIf lB13.Tag = "" Then
            lB13.Tag = l11.Tag
            lB13.Text = CStr(l11.Tag)
            l11.Tag = "" : l11.Text = ""
            l11.Image = Nothing
        ElseIf lB14.Tag = "" Then
            lB14.Tag = l11.Tag
            lB14.Text = CStr(l11.Tag)
            l11.Tag = "" : l11.Text = ""
            l11.Image = Nothing
        ElseIf lB15.Tag = "" Then
            lB15.Tag = l11.Tag
            lB15.Text = CStr(l11.Tag)
            l11.Tag = "" : l11.Text = ""
            l11.Image = Nothing
        ElseIf lB16.Tag = "" Then
            lB16.Tag = l11.Tag
            lB16.Text = CStr(l11.Tag)
            l11.Tag = "" : l11.Text = ""
            l11.Image = Nothing
        Else
        End If
    End Sub

End Class
