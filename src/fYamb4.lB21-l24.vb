' Moves string values between two rows of labels: six source labels (lB21–lB26) and five target
' labels (l21–l25). Each label's Tag holds its value and its Text shows it. Clicking a source
' hands its value to the first empty target, checked in order l21 to l25, and blanks the source.
' Clicking one of l21–l24 hands its value back to the first empty source, checked in order lB21 to
' lB26, and blanks itself; when lBacanje.Tag is "1" it also blanks the matching label among l1–l4.
' An empty Tag ("") is the only marker of a free slot, so both directions depend on every move
' clearing the Tag, Text and Image of the slot it leaves.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Stops at the first free target. For example, with l21 and l22 holding "5" and "3" and l23
    ''' empty, clicking lB21 tagged "6" fills l23 and leaves l24 and l25 untouched. If all five
    ''' targets are taken, no branch runs, so the sound still plays but nothing moves.
    ''' </summary>
    Private Sub lB21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB21.Click
        ' Any failing statement, including one inside sndPlay, is skipped and execution goes on at
        ' the next line. A move can therefore stop partway instead of raising an exception.
        On Error Resume Next
        sndPlay("click.wav")
        ' Clicking a source whose Tag is already "" copies "" into the first free target, which
        ' stays free. The only visible effect is that lB21's Image is cleared.
        If l21.Tag = "" Then
            l21.Tag = lB21.Tag
            ' Text is set from the same Tag so the caption matches the stored value. The target's
            ' Image is not changed.
            l21.Text = lB21.Tag
            lB21.Text = ""
            lB21.Tag = ""
            ' Clearing lB21's Tag is what lets the l2x handlers treat it as a free slot for a
            ' returning value.
            lB21.Image = Nothing
        ElseIf l22.Tag = "" Then
            l22.Tag = lB21.Tag
            l22.Text = lB21.Tag
            lB21.Text = ""
            lB21.Tag = ""
            lB21.Image = Nothing

        ElseIf l23.Tag = "" Then
            l23.Tag = lB21.Tag
            l23.Text = lB21.Tag
            lB21.Text = ""
            lB21.Tag = ""
            lB21.Image = Nothing

        ElseIf l24.Tag = "" Then
            l24.Tag = lB21.Tag
            l24.Text = lB21.Tag
            lB21.Text = ""
            lB21.Tag = ""
            lB21.Image = Nothing

        ElseIf l25.Tag = "" Then
            l25.Tag = lB21.Tag
            l25.Text = lB21.Tag
            lB21.Text = ""
            lB21.Tag = ""
            lB21.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same first-free-target scan as lB21_Click, reading and clearing lB22 instead.
    ''' </summary>
    Private Sub lB22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB22.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l21.Tag = "" Then
            l21.Tag = lB22.Tag
            l21.Text = lB22.Tag
            lB22.Text = ""
            lB22.Tag = ""
            lB22.Image = Nothing
        ElseIf l22.Tag = "" Then
            l22.Tag = lB22.Tag
            l22.Text = lB22.Tag
            lB22.Text = ""
            lB22.Tag = ""
            lB22.Image = Nothing

        ElseIf l23.Tag = "" Then
            l23.Tag = lB22.Tag
            l23.Text = lB22.Tag
            lB22.Text = ""
            lB22.Tag = ""
            lB22.Image = Nothing

        ElseIf l24.Tag = "" Then
            l24.Tag = lB22.Tag
            l24.Text = lB22.Tag
            lB22.Text = ""
            lB22.Tag = ""
            lB22.Image = Nothing

        ElseIf l25.Tag = "" Then
            l25.Tag = lB22.Tag
            l25.Text = lB22.Tag
            lB22.Text = ""
            lB22.Tag = ""
            lB22.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Same scan again, with lB23 as the source being emptied.
    ''' </summary>
    Private Sub lB23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB23.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l21.Tag = "" Then
            l21.Tag = lB23.Tag
            l21.Text = lB23.Tag
            lB23.Text = ""
            lB23.Tag = ""
            lB23.Image = Nothing
        ElseIf l22.Tag = "" Then
            l22.Tag = lB23.Tag
            l22.Text = lB23.Tag
            lB23.Text = ""
            lB23.Tag = ""
            lB23.Image = Nothing

        ElseIf l23.Tag = "" Then
            l23.Tag = lB23.Tag
            l23.Text = lB23.Tag
            lB23.Text = ""
            lB23.Tag = ""
            lB23.Image = Nothing

        ElseIf l24.Tag = "" Then
            l24.Tag = lB23.Tag
            l24.Text = lB23.Tag
            lB23.Text = ""
            lB23.Tag = ""
            lB23.Image = Nothing

        ElseIf l25.Tag = "" Then
            l25.Tag = lB23.Tag
            l25.Text = lB23.Tag
            lB23.Text = ""
            lB23.Tag = ""
            lB23.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same scan, with lB24 as the source.
    ''' </summary>
    Private Sub lB24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB24.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l21.Tag = "" Then
            l21.Tag = lB24.Tag
            l21.Text = lB24.Tag
            lB24.Text = ""
            lB24.Tag = ""
            lB24.Image = Nothing
        ElseIf l22.Tag = "" Then
            l22.Tag = lB24.Tag
            l22.Text = lB24.Tag
            lB24.Text = ""
            lB24.Tag = ""
            lB24.Image = Nothing

        ElseIf l23.Tag = "" Then
            l23.Tag = lB24.Tag
            l23.Text = lB24.Tag
            lB24.Text = ""
            lB24.Tag = ""
            lB24.Image = Nothing

        ElseIf l24.Tag = "" Then
            l24.Tag = lB24.Tag
            l24.Text = lB24.Tag
            lB24.Text = ""
            lB24.Tag = ""
            lB24.Image = Nothing

        ElseIf l25.Tag = "" Then
            l25.Tag = lB24.Tag
            l25.Text = lB24.Tag
            lB24.Text = ""
            lB24.Tag = ""
            lB24.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Same scan, with lB25 as the source.
    ''' </summary>
    Private Sub lB25_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB25.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l21.Tag = "" Then
            l21.Tag = lB25.Tag
            l21.Text = lB25.Tag
            lB25.Text = ""
            lB25.Tag = ""
            lB25.Image = Nothing
        ElseIf l22.Tag = "" Then
            l22.Tag = lB25.Tag
            l22.Text = lB25.Tag
            lB25.Text = ""
            lB25.Tag = ""
            lB25.Image = Nothing

        ElseIf l23.Tag = "" Then
            l23.Tag = lB25.Tag
            l23.Text = lB25.Tag
            lB25.Text = ""
            lB25.Tag = ""
            lB25.Image = Nothing

        ElseIf l24.Tag = "" Then
            l24.Tag = lB25.Tag
            l24.Text = lB25.Tag
            lB25.Text = ""
            lB25.Tag = ""
            lB25.Image = Nothing

        ElseIf l25.Tag = "" Then
            l25.Tag = lB25.Tag
            l25.Text = lB25.Tag
            lB25.Text = ""
            lB25.Tag = ""
            lB25.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' lB26 is the sixth source competing for the same five targets. If values from lB21–lB25
    ''' already fill l21–l25, this click leaves lB26 unchanged.
    ''' </summary>
    Private Sub lB26_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lB26.Click
        On Error Resume Next
        sndPlay("click.wav")
        If l21.Tag = "" Then
            l21.Tag = lB26.Tag
            l21.Text = lB26.Tag
            lB26.Text = ""
            lB26.Tag = ""
            lB26.Image = Nothing
        ElseIf l22.Tag = "" Then
            l22.Tag = lB26.Tag
            l22.Text = lB26.Tag
            lB26.Text = ""
            lB26.Tag = ""
            lB26.Image = Nothing

        ElseIf l23.Tag = "" Then
            l23.Tag = lB26.Tag
            l23.Text = lB26.Tag
            lB26.Text = ""
            lB26.Tag = ""
            lB26.Image = Nothing

        ElseIf l24.Tag = "" Then
            l24.Tag = lB26.Tag
            l24.Text = lB26.Tag
            lB26.Text = ""
            lB26.Tag = ""
            lB26.Image = Nothing

        ElseIf l25.Tag = "" Then
            l25.Tag = lB26.Tag
            l25.Text = lB26.Tag
            lB26.Text = ""
            lB26.Tag = ""
            lB26.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Reverse move: returns l21's value to the first source whose Tag is "". If all six sources
    ''' are occupied, l21 keeps its value.
    ''' </summary>
    Private Sub l21_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l21.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' This runs before the move and does not depend on it. When lBacanje.Tag is "1", l1 is
        ' blanked even if every source is full and l21 keeps its value.
        If lBacanje.Tag = "1" Then
            l1.Tag = ""
            l1.Text = ""
            l1.Image = Nothing
        End If

        ' Because sources are scanned from lB21 upward, a returned value lands in the
        ' lowest-numbered gap, not necessarily in the label it came from. For example, a value
        ' taken from lB23 comes back into lB21 if lB21 has been emptied since.
        If lB21.Tag = "" Then
            lB21.Tag = l21.Tag
            lB21.Text = l21.Tag
            l21.Tag = ""
            l21.Text = ""
            l21.Image = Nothing
        ElseIf lB22.Tag = "" Then
            lB22.Tag = l21.Tag
            lB22.Text = l21.Tag
            l21.Tag = ""
            l21.Text = ""
            l21.Image = Nothing

        ElseIf lB23.Tag = "" Then
            lB23.Tag = l21.Tag
            lB23.Text = l21.Tag
            l21.Tag = ""
            l21.Text = ""
            l21.Image = Nothing

        ElseIf lB24.Tag = "" Then
            lB24.Tag = l21.Tag
            lB24.Text = l21.Tag
            l21.Tag = ""
            l21.Text = ""
            l21.Image = Nothing

        ElseIf lB25.Tag = "" Then
            lB25.Tag = l21.Tag
            lB25.Text = l21.Tag
            l21.Tag = ""
            l21.Text = ""
            l21.Image = Nothing

        ElseIf lB26.Tag = "" Then
            lB26.Tag = l21.Tag
            lB26.Text = l21.Tag
            l21.Tag = ""
            l21.Text = ""
            l21.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Mirror of l21_Click for the second target, paired with l2 for the lBacanje check.
    ''' </summary>
    Private Sub l22_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l22.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' As in l21_Click, l2 is blanked before and regardless of whether l22's value finds a free
        ' source.
        If lBacanje.Tag = "1" Then
            l2.Tag = ""
            l2.Text = ""
            l2.Image = Nothing
        End If

        ' Same lowest-free-source rule; an empty l22 just writes "" into that source, which stays
        ' free.
        If lB21.Tag = "" Then
            lB21.Tag = l22.Tag
            lB21.Text = l22.Tag
            l22.Tag = ""
            l22.Text = ""
            l22.Image = Nothing
        ElseIf lB22.Tag = "" Then
            lB22.Tag = l22.Tag
            lB22.Text = l22.Tag
            l22.Tag = ""
            l22.Text = ""
            l22.Image = Nothing

        ElseIf lB23.Tag = "" Then
            lB23.Tag = l22.Tag
            lB23.Text = l22.Tag
            l22.Tag = ""
            l22.Text = ""
            l22.Image = Nothing

        ElseIf lB24.Tag = "" Then
            lB24.Tag = l22.Tag
            lB24.Text = l22.Tag
            l22.Tag = ""
            l22.Text = ""
            l22.Image = Nothing

        ElseIf lB25.Tag = "" Then
            lB25.Tag = l22.Tag
            lB25.Text = l22.Tag
            l22.Tag = ""
            l22.Text = ""
            l22.Image = Nothing

        ElseIf lB26.Tag = "" Then
            lB26.Tag = l22.Tag
            lB26.Text = l22.Tag
            l22.Tag = ""
            l22.Text = ""
            l22.Image = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Mirror of l21_Click for the third target, paired with l3.
    ''' </summary>
    Private Sub l23_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l23.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' The blanking of l3 depends only on lBacanje.Tag being exactly the string "1".
        If lBacanje.Tag = "1" Then
            l3.Tag = ""
            l3.Text = ""
            l3.Image = Nothing
        End If

        If lB21.Tag = "" Then
            lB21.Tag = l23.Tag
            lB21.Text = l23.Tag
            l23.Tag = ""
            l23.Text = ""
            l23.Image = Nothing
        ElseIf lB22.Tag = "" Then
            lB22.Tag = l23.Tag
            lB22.Text = l23.Tag
            l23.Tag = ""
            l23.Text = ""
            l23.Image = Nothing

        ElseIf lB23.Tag = "" Then
            lB23.Tag = l23.Tag
            lB23.Text = l23.Tag
            l23.Tag = ""
            l23.Text = ""
            l23.Image = Nothing

        ElseIf lB24.Tag = "" Then
            lB24.Tag = l23.Tag
            lB24.Text = l23.Tag
            l23.Tag = ""
            l23.Text = ""
            l23.Image = Nothing

        ElseIf lB25.Tag = "" Then
            lB25.Tag = l23.Tag
            lB25.Text = l23.Tag
            l23.Tag = ""
            l23.Text = ""
            l23.Image = Nothing

        ElseIf lB26.Tag = "" Then
            lB26.Tag = l23.Tag
            lB26.Text = l23.Tag
            l23.Tag = ""
            l23.Text = ""
            l23.Image = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Mirror of l21_Click for the fourth target, paired with l4.
    ''' </summary>
    Private Sub l24_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles l24.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' l4 is blanked first, so after an error skipped under On Error Resume Next, l4 may be
        ' cleared while l24 still holds its value.
        If lBacanje.Tag = "1" Then
            l4.Tag = ""
            l4.Text = ""
            l4.Image = Nothing
        End If

        ' The same six-source scan, so the value returns to the lowest-numbered empty source, and
        ' nothing moves when all six are full.
        If lB21.Tag = "" Then
            lB21.Tag = l24.Tag
            lB21.Text = l24.Tag
            l24.Tag = ""
            l24.Text = ""
            l24.Image = Nothing
        ElseIf lB22.Tag = "" Then
            lB22.Tag = l24.Tag
            lB22.Text = l24.Tag
            l24.Tag = ""
            l24.Text = ""
            l24.Image = Nothing

        ElseIf lB23.Tag = "" Then
            lB23.Tag = l24.Tag
            lB23.Text = l24.Tag
            l24.Tag = ""
            l24.Text = ""
            l24.Image = Nothing

        ElseIf lB24.Tag = "" Then
            lB24.Tag = l24.Tag
            lB24.Text = l24.Tag
            l24.Tag = ""
            l24.Text = ""
            l24.Image = Nothing

        ElseIf lB25.Tag = "" Then
            lB25.Tag = l24.Tag
            lB25.Text = l24.Tag
            l24.Tag = ""
            l24.Text = ""
            l24.Image = Nothing

        ElseIf lB26.Tag = "" Then
            lB26.Tag = l24.Tag
            lB26.Text = l24.Tag
            l24.Tag = ""
            l24.Text = ""
            l24.Image = Nothing
        End If
    End Sub
End Class
