' Handles a row of dice labels and six holding slots on this form. Clicking one of l12–l15 moves
' that die's face value into the first empty slot among lB11–lB16. The TextChanged handlers then
' turn a digit written into a label's Text into the matching GetKockica image. Each label keeps
' its face value in Tag, and Text only triggers a redraw: callers write the digit, and the handler
' swaps in the image and resets Text to "". When lBacanje.Tag is "2", l11–l15 are mirrored into
' l1–l5. A die arriving in l1x is copied to lx, and clicking it away clears lx.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Moves l12's die into the holding slots, filling lB11 through lB16 in that fixed order.
    ''' Example: with lB11 and lB12 taken and l12.Tag = "4", the die lands in lB13 and l12 is
    ''' emptied.
    ''' </summary>
    Private Sub l12_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l12.Click
        ' With On Error Resume Next, any failing statement is skipped and the handler carries on
        ' with the next one. So a failure in sndPlay or in a slot's redraw never stops the move
        ' halfway.
        On Error Resume Next
        mMain.sndPlay("click.wav")
        ' In mode "2", l2 mirrors l12 (see l12_TextChanged), so the mirror is cleared before the
        ' die leaves. This clearing runs even when every slot is full and the die stays put.
        If lBacanje.Tag = "2" Then
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        End If
        ' The first slot whose Tag is "" wins, so slots fill left to right. Earlier empty slots
        ' are reused before later ones.
        If lB11.Tag = "" Then
            ' Tag carries the lasting value. Writing the same value into Text fires
            ' lB11_TextChanged, which replaces the digit with the face image and blanks Text
            ' again.
            lB11.Tag = l12.Tag
            lB11.Text = l12.Tag
            ' The source is emptied in all three places, so neither its value nor its picture
            ' remains in the row.
            l12.Tag = ""
            l12.Text = ""
            l12.Image = Nothing
        ElseIf lB12.Tag = "" Then
            lB12.Tag = l12.Tag
            lB12.Text = l12.Tag
            l12.Tag = ""
            l12.Text = ""
            l12.Image = Nothing
        ElseIf lB13.Tag = "" Then
            lB13.Tag = l12.Tag
            lB13.Text = l12.Tag
            l12.Tag = ""
            l12.Text = ""
            l12.Image = Nothing
        ElseIf lB14.Tag = "" Then
            lB14.Tag = l12.Tag
            lB14.Text = l12.Tag
            l12.Tag = ""
            l12.Text = ""
            l12.Image = Nothing
        ElseIf lB15.Tag = "" Then
            lB15.Tag = l12.Tag
            lB15.Text = l12.Tag
            l12.Tag = ""
            l12.Text = ""
            l12.Image = Nothing
        ElseIf lB16.Tag = "" Then
            lB16.Tag = l12.Tag
            lB16.Text = l12.Tag
            l12.Tag = ""
            l12.Text = ""
            l12.Image = Nothing
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same move as l12_Click, but for l13, with l3 as its mode "2" mirror.
    ''' </summary>
    Private Sub l13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l13.Click
        On Error Resume Next
        mMain.sndPlay("click.wav")
        ' l3 is cleared here because l13_TextChanged keeps it as a copy of l13 while lBacanje.Tag
        ' is "2".
        If lBacanje.Tag = "2" Then
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        End If
        ' Slot search identical to l12_Click: the first of lB11–lB16 with an empty Tag receives
        ' l13's value.
        If lB11.Tag = "" Then
            lB11.Tag = l13.Tag
            lB11.Text = l13.Tag
            l13.Tag = ""
            l13.Text = ""
            l13.Image = Nothing
        ElseIf lB12.Tag = "" Then
            lB12.Tag = l13.Tag
            lB12.Text = l13.Tag
            l13.Tag = ""
            l13.Text = ""
            l13.Image = Nothing
        ElseIf lB13.Tag = "" Then
            lB13.Tag = l13.Tag
            lB13.Text = l13.Tag
            l13.Tag = ""
            l13.Text = ""
            l13.Image = Nothing
        ElseIf lB14.Tag = "" Then
            lB14.Tag = l13.Tag
            lB14.Text = l13.Tag
            l13.Tag = ""
            l13.Text = ""
            l13.Image = Nothing
        ElseIf lB15.Tag = "" Then
            lB15.Tag = l13.Tag
            lB15.Text = l13.Tag
            l13.Tag = ""
            l13.Text = ""
            l13.Image = Nothing
        ElseIf lB16.Tag = "" Then
            lB16.Tag = l13.Tag
            lB16.Text = l13.Tag
            l13.Tag = ""
            l13.Text = ""
            l13.Image = Nothing
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same move as l12_Click, but for l14, with l4 as its mode "2" mirror.
    ''' </summary>
    Private Sub l14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l14.Click
        On Error Resume Next
        mMain.sndPlay("click.wav")
        If lBacanje.Tag = "2" Then
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        End If
        ' Example: if lB11–lB14 are full and l14.Tag = "6", the die goes to lB15, whose
        ' TextChanged handler shows face 6.
        If lB11.Tag = "" Then
            lB11.Tag = l14.Tag
            lB11.Text = l14.Tag
            l14.Tag = ""
            l14.Text = ""
            l14.Image = Nothing
        ElseIf lB12.Tag = "" Then
            lB12.Tag = l14.Tag
            lB12.Text = l14.Tag
            l14.Tag = ""
            l14.Text = ""
            l14.Image = Nothing
        ElseIf lB13.Tag = "" Then
            lB13.Tag = l14.Tag
            lB13.Text = l14.Tag
            l14.Tag = ""
            l14.Text = ""
            l14.Image = Nothing
        ElseIf lB14.Tag = "" Then
            lB14.Tag = l14.Tag
            lB14.Text = l14.Tag
            l14.Tag = ""
            l14.Text = ""
            l14.Image = Nothing
        ElseIf lB15.Tag = "" Then
            lB15.Tag = l14.Tag
            lB15.Text = l14.Tag
            l14.Tag = ""
            l14.Text = ""
            l14.Image = Nothing
        ElseIf lB16.Tag = "" Then
            lB16.Tag = l14.Tag
            lB16.Text = l14.Tag
            l14.Tag = ""
            l14.Text = ""
            l14.Image = Nothing
        Else

        End If
    End Sub

    ''' <summary>
    ''' Same move as l12_Click, but for l15, with l5 as its mode "2" mirror.
    ''' </summary>
    Private Sub l15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l15.Click
        On Error Resume Next
        mMain.sndPlay("click.wav")
        If lBacanje.Tag = "2" Then
            l5.Tag = ""
            l5.Text = ""
            l5.Image = Nothing
        End If
        ' If all six slots hold a die, none of these branches runs and l15 keeps its value.
        If lB11.Tag = "" Then
            lB11.Tag = l15.Tag
            lB11.Text = l15.Tag
            l15.Tag = ""
            l15.Text = ""
            l15.Image = Nothing
        ElseIf lB12.Tag = "" Then
            lB12.Tag = l15.Tag
            lB12.Text = l15.Tag
            l15.Tag = ""
            l15.Text = ""
            l15.Image = Nothing
        ElseIf lB13.Tag = "" Then
            lB13.Tag = l15.Tag
            lB13.Text = l15.Tag
            l15.Tag = ""
            l15.Text = ""
            l15.Image = Nothing
        ElseIf lB14.Tag = "" Then
            lB14.Tag = l15.Tag
            lB14.Text = l15.Tag
            l15.Tag = ""
            l15.Text = ""
            l15.Image = Nothing
        ElseIf lB15.Tag = "" Then
            lB15.Tag = l15.Tag
            lB15.Text = l15.Tag
            l15.Tag = ""
            l15.Text = ""
            l15.Image = Nothing
        ElseIf lB16.Tag = "" Then
            lB16.Tag = l15.Tag
            lB16.Text = l15.Tag
            l15.Tag = ""
            l15.Text = ""
            l15.Image = Nothing
        Else

        End If
    End Sub

    ''' <summary>
    ''' Redraws slot lB11 whenever a digit is written into its Text. It only handles lB11, despite
    ''' its name.
    ''' </summary>
    Private Sub lB1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lB11.TextChanged
        With lB11
            ' Only the texts "1" to "6" are converted. Any other text, including "", leaves the
            ' current image and text as they are.
            Select Case .Text
                Case "1"
                    .Image = GetKockica("1")
                    ' Resetting Text raises TextChanged again at once. The nested call sees "" and
                    ' matches no case, so the recursion stops after one level.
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
    ''' Same digit-to-image redraw as lB11's handler, for slot lB12.
    ''' </summary>
    Private Sub lB12_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB12.TextChanged
        With lB12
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
    ''' Same digit-to-image redraw, for slot lB13. The face value itself stays in lB13.Tag.
    ''' </summary>
    Private Sub lB13_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB13.TextChanged
        With lB13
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
    ''' Same digit-to-image redraw, for slot lB14.
    ''' </summary>
    Private Sub lB14_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB14.TextChanged
        With lB14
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
    ''' Same digit-to-image redraw, for slot lB15.
    ''' </summary>
    Private Sub lB15_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB15.TextChanged
        With lB15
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
    ''' Same digit-to-image redraw, for slot lB16, the last slot the click handlers fill.
    ''' </summary>
    Private Sub lB16_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB16.TextChanged
        With lB16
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
    ''' Redraws row die l11 from a digit in its Text. In mode "2", it also copies the die into l1
    ''' and refreshes the lBacanje and lNajava displays.
    ''' </summary>
    Private Sub l11_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l11.TextChanged
        With l11
            ' Example: writing "3" to l11.Text shows GetKockica("3") and blanks the text, while
            ' l11.Tag keeps "3".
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
            ' This block runs twice per digit written: once in the nested call raised by blanking
            ' Text, and once here. Both runs write the same values, so the result is unchanged.
            If lBacanje.Tag = "2" Then
                ' The copy reads l11.Tag, not Text, because Text has already been reset to ""
                ' above.
                l1.Tag = l11.Tag
                l1.Text = l11.Tag
                ' lBacanje takes its text from lBacanje2 whenever a die reaches the row in mode
                ' "2".
                lBacanje.Text = lBacanje2.Text
                ' lNajava shows the combo's current text. Najava is True for any selection other
                ' than the exact string "Nema".
                lNajava.Text = cboNajava1.Text
                If cboNajava1.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l11_TextChanged for row die l12, mirroring into l2. l12_Click clears that mirror
    ''' when the die leaves.
    ''' </summary>
    Private Sub l12_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l12.TextChanged
        With l12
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
            ' When l12_Click empties l12, Text is usually already "", so no event fires and l2 is
            ' not refreshed from here. That is why the click clears l2 itself.
            If lBacanje.Tag = "2" Then
                l2.Tag = l12.Tag
                l2.Text = l12.Tag
                lBacanje.Text = lBacanje2.Text
                lNajava.Text = cboNajava1.Text
                If cboNajava1.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l11_TextChanged for row die l13, mirroring into l3.
    ''' </summary>
    Private Sub l13_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l13.TextChanged
        With l13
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
            ' l3 receives the Tag value in both Tag and Text, so l3's own Text handling sees the
            ' digit.
            If lBacanje.Tag = "2" Then
                l3.Tag = l13.Tag
                l3.Text = l13.Tag
                lBacanje.Text = lBacanje2.Text
                lNajava.Text = cboNajava1.Text
                If cboNajava1.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l11_TextChanged for row die l14, mirroring into l4.
    ''' </summary>
    Private Sub l14_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l14.TextChanged
        With l14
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
            ' Every row die that receives a digit in mode "2" overwrites lBacanje and lNajava
            ' again. The last one written decides what they show.
            If lBacanje.Tag = "2" Then
                l4.Tag = l14.Tag
                l4.Text = l14.Tag
                lBacanje.Text = lBacanje2.Text
                lNajava.Text = cboNajava1.Text
                If cboNajava1.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub

    ''' <summary>
    ''' Same as l11_TextChanged for row die l15, mirroring into l5.
    ''' </summary>
    Private Sub l15_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles l15.TextChanged
        With l15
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
            ' Najava is recomputed here from cboNajava1 each time, so it follows the combo's text
            ' at the moment the die arrives.
            If lBacanje.Tag = "2" Then
                l5.Tag = l15.Tag
                l5.Text = l15.Tag
                lBacanje.Text = lBacanje2.Text
                lNajava.Text = cboNajava1.Text
                ' The test is an exact, case-sensitive string match against "Nema". Any other
                ' text, including "", sets Najava to True.
                If cboNajava1.Text <> "Nema" Then
                    Najava = True
                Else
                    Najava = False
                End If
            End If
        End With
    End Sub
End Class
