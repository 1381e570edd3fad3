' Handles right-clicks on a set of score labels so the player can mark one field with "N" or
' toggle the SN control. Marking works only while lBacanje shows "1" and Upisano is not set.
' Eleven handlers, lN4 through lNYamb, share one pattern: a right-click on an empty label sets it
' to a red "N" and sets the form-wide Najava flag, and a right-click on the label already showing
' "N" clears it again. Four lSN handlers instead flip the shared SlNajava flag together with
' SN.Visible, and they refuse while Najava is set. Marking any lN label clears SlNajava first, so
' the two flags are never both True; clicks with any other mouse button do nothing.
Partial Public Class fYamb1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click on lN4 toggles its "N" mark. RightButton is set before any check, so it is True
    ''' after every right-click here, including clicks that end in a refusal message.
    ''' </summary>
    Private Sub lN4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN4.MouseDown
        ' lbl aliases lN4, so the body below matches the other lN handlers line for line; only the
        ' alias and, in lNMax and lNMin, the restored colour differ.
        Dim lbl As Label = lN4
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            ' Once Upisano is set, no mark can be placed or removed; the handler warns that an
            ' entry was already made and leaves everything else unchanged.
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            ' Marking is allowed only while lBacanje reads exactly "1", which the Else message
            ' describes as after the first roll. Any other text, including "", falls through to
            ' that message.
            If lBacanje.Text = "1" Then
                ' A label counts as free when it is "" or already "N". For example, "15" is
                ' refused as filled, while "N" passes so that this same click can remove the mark.
                ' And evaluates both comparisons, which has no effect on the result here.
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Any SlNajava mark from the lSN handlers is dropped and SN hidden before this
                ' label can be marked, which keeps the two kinds of mark exclusive.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                ' Only one label may hold "N". While Najava is True, a click on any other label is
                ' refused, and a click on the label showing "N" passes through so it can be
                ' cleared.
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                ' Toggle trace: lN4 at "" with Najava False becomes a red "N" and Najava becomes
                ' True. A second right-click finds "N", returns the text to "" and the colour to
                ' yellow, and sets Najava to False.
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    ' Yellow is the unmarked colour restored for this label; lNMax and lNMin
                    ' restore lSample.ForeColor instead.
                    lbl.ForeColor = Color.Yellow

                Else
                    ' Najava is the single shared flag that every lN and lSN handler reads, so
                    ' setting it here locks out marks on all other labels.
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                ' Reached for any lBacanje text other than "1"; the label and both flags stay
                ' untouched.
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same toggle as lN4 to lN5, with the checks in the same order: Upisano, lBacanje,
    ''' filled text, SlNajava reset, then the Najava conflict.
    ''' </summary>
    Private Sub lN5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN5.MouseDown
        Dim lbl As Label = lN5
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                ' Any text other than "" or "N" means a score is already written in lN5, so the
                ' mark is refused.
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                ' Because Najava is one flag for all labels, marking lN5 while lN4 shows "N" is
                ' refused until lN4 is right-clicked again.
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lN6; the order of the checks matters, because a refused
    ''' Upisano or lBacanje test must exit before either flag is touched.
    ''' </summary>
    Private Sub lN6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN6.MouseDown
        Dim lbl As Label = lN6
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                ' An already scored lN6 cannot be marked, but an lN6 showing "N" passes so it can
                ' be unmarked.
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                ' Clearing the mark returns lN6 to "" and yellow and releases Najava for any other
                ' label.
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same toggle to lNMax. The only difference is that removing the mark restores the
    ''' colour from lSample, so the unmarked colour follows that label rather than yellow.
    ''' </summary>
    Private Sub lNMax_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNMax.MouseDown
        Dim lbl As Label = lNMax
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                ' While another label holds "N", lNMax cannot be marked; the existing mark has to
                ' be removed first.
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    ' Copies lSample.ForeColor at the moment of unmarking, so any later change to
                    ' lSample is not reflected here until the next unmark.
                    lbl.ForeColor = lSample.ForeColor

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same toggle to lNMin and, like lNMax, restores lSample.ForeColor instead of
    ''' yellow when the mark is removed.
    ''' </summary>
    Private Sub lNMin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNMin.MouseDown
        Dim lbl As Label = lNMin
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Marking lNMin always hides SN and clears SlNajava first, even when the label is
                ' only being unmarked.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    ' The restored colour matches lNMax, since both read lSample.ForeColor.
                    lbl.ForeColor = lSample.ForeColor

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lN2para, with yellow as the unmarked colour.
    ''' </summary>
    Private Sub lN2para_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN2para.MouseDown
        Dim lbl As Label = lN2para
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                ' With Najava True and lN2para empty, another label already holds the mark, so
                ' this click is refused.
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lNTriling.
    ''' </summary>
    Private Sub lNTriling_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNTriling.MouseDown
        Dim lbl As Label = lNTriling
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                ' Example: lNTriling at "" passes, "N" passes for unmarking, and any written score
                ' is refused here.
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lNKenta.
    ''' </summary>
    Private Sub lNKenta_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNKenta.MouseDown
        Dim lbl As Label = lNKenta
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' This reset runs before the Najava test below. Because the lSN handlers refuse
                ' while Najava is True, SlNajava is already False whenever that test would refuse.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lNFul.
    ''' </summary>
    Private Sub lNFul_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNFul.MouseDown
        Dim lbl As Label = lNFul
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                ' lbl.Text <> "N" lets the marked label itself pass the conflict test, so only
                ' clicks on other labels are blocked.
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lNKare.
    ''' </summary>
    Private Sub lNKare_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNKare.MouseDown
        Dim lbl As Label = lNKare
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                ' Unmarking restores the label to "" and yellow, so it is treated as empty by
                ' every later check.
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same "N" toggle to lNYamb, the last of the eleven lN handlers.
    ''' </summary>
    Private Sub lNYamb_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNYamb.MouseDown
        Dim lbl As Label = lNYamb
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lbl.Text <> "") And (lbl.Text <> "N") Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                End If
                ' At most one of the eleven lN labels can show "N" at a time, enforced only
                ' through this shared Najava test.
                If Najava = True And lbl.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information) : Exit Sub
                End If
                If lbl.Text = "N" Then
                    lbl.Text = ""
                    Najava = False
                    RightButton = True
                    lbl.ForeColor = Color.Yellow

                Else
                    lbl.Text = "N" : Najava = True
                    lbl.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' A right-click on lSN1 toggles the SN control rather than writing to lSN1; the label's text
    ''' is only tested for emptiness and never changed here.
    ''' </summary>
    Private Sub lSN1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                ' Unlike the lN handlers, "N" is not accepted here. Any non-empty text, including
                ' "N", is refused with a prompt to choose any empty field.
                If (lSN1.Text <> "") Then
                    MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Refused whenever Najava is True, no matter which lN label holds "N", which keeps
                ' SlNajava and Najava exclusive.
                If Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' SlNajava is shared by all four lSN handlers, so the toggle is not per label:
                ' right-clicking lSN1 shows SN, and a following right-click on lSN2 hides it
                ' again.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                Else
                    SN.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same SN toggle as lSN1, gated on lSN2 being empty.
    ''' </summary>
    Private Sub lSN2_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN2.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' As in the other handlers, the toggle is possible only while lBacanje reads "1".
            If lBacanje.Text = "1" Then
                If (lSN2.Text <> "") Then
                    MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Flips the shared flag and SN.Visible together, so SN is visible exactly when
                ' SlNajava is True.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                Else
                    SN.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same SN toggle as lSN1, gated on lSN3 being empty.
    ''' </summary>
    Private Sub lSN3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN3.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If (lSN3.Text <> "") Then
                    MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' With SlNajava already True from any lSN label, this click hides SN rather than
                ' moving the mark to lSN3.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False
                Else
                    SN.Visible = True
                    SlNajava = True
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Same SN toggle as lSN1, gated on lSN4 being empty; RightButton is again set before every
    ''' check.
    ''' </summary>
    Private Sub lSN4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN4.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True

            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            If lBacanje.Text = "1" Then
                If (lSN4.Text <> "") Then
                    MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information)
                    Exit Sub
                End If

                If Najava = True Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The colon-joined Else sets SN.Visible and SlNajava together, matching the other
                ' three lSN handlers.
                If SlNajava = True Then
                    SlNajava = False
                    SN.Visible = False

                Else : SN.Visible = True : SlNajava = True
                End If
            Else
                ' Any lBacanje text other than "1" leaves SN and SlNajava unchanged.
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If

    End Sub

End Class
