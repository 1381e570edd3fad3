' Validates an announcement chosen in either of two combo boxes before it is recorded on the form.
' While Dirigovano is set, each handler refuses any announcement and puts its box back to "Nema".
' Otherwise, for a chosen category, it checks one of two label sets: the lN... labels when pct1 is
' visible, the l1N... labels when it is not. If that label already holds text, the choice is
' rejected and reset to "Nema". The shared flag mMain.bVecSeMenja lets the nested event raised by
' a reset take a silent branch. Only the box whose number matches lBacanje.Tag ("1" for cboNajava,
' "2" for cboNajava1) copies its accepted text into lNajava and sets Najava.
Partial Public Class fYamb4
    Inherits System.Windows.Forms.Form

#Region "najave"

    ''' <summary>
    ''' Runs whenever cboNajava's selection changes, including changes this method makes itself by
    ''' assigning Text. Because of On Error Resume Next, a statement that fails is skipped and
    ''' execution continues with the next one, so an error never stops the handler partway.
    ''' </summary>
    Private Sub cboNajava_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNajava.SelectedIndexChanged
        'Veoma vazna promenljiva da tokom iscitavanja ne bi doslo do greske
        On Error Resume Next

        ' Dirigovano blocks every announcement, whatever was chosen, and in that case none of the
        ' category checks below are reached.
        If Dirigovano = True Then
            ' A true flag means this call is the nested event raised by the reset in the Else
            ' branch below, so it only clears the flag and keeps the text at "Nema" without
            ' showing a second message box.
            If mMain.bVecSeMenja = True Then
                ' Cleared first, so the flag is already False when this nested call returns; the
                ' outer call clears it again after its own assignment.
                mMain.bVecSeMenja = False
                cboNajava.Text = "Nema"
            Else
                ' On the first, non-nested attempt the user is warned once that announcing is
                ' refused while the field is dirigovano.
                MsgBox("Ne možete najaviti jer polje je dirigovano!", _
                    MsgBoxStyle.Exclamation)
                ' The flag must be set before the Text assignment. On a ComboBox, setting Text to
                ' a matching item changes the selection and raises SelectedIndexChanged
                ' synchronously, and that nested call must find the flag True to stay silent.
                mMain.bVecSeMenja = True
                cboNajava.Text = "Nema"
                ' Reset after the assignment, so that the next genuine selection by the user is
                ' warned again.
                mMain.bVecSeMenja = False
            End If
            ' Returning here also skips the lNajava/Najava update, so a blocked choice is never
            ' recorded.
            Exit Sub
        End If
        ' Every named category follows the same pattern. Text that matches none of the Case
        ' labels, including "Nema", goes to Case Else and passes straight to the recording step.
        ' Example: choosing "3" while pct1 is visible tests lN3; with pct1 hidden it tests l1N3
        ' instead, and a non-empty label rejects the choice.
        Select Case cboNajava.Text
            Case "1"
                ' pct1's visibility alone decides which label column is checked: the lN... set
                ' when it is visible, the l1N... set otherwise. Only one column is examined per
                ' call.
                If pct1.Visible = True Then
                    ' A label with any text at all counts as filled; only an empty label lets the
                    ' announcement through.
                    If lN1.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        ' Resetting to "Nema" can raise this event again. With Dirigovano false,
                        ' that nested call lands in Case Else and, if lBacanje.Tag is "1", records
                        ' "Nema" in lNajava and clears Najava before this outer call exits.
                        cboNajava.Text = "Nema"
                        ' Exit Sub rather than Exit Select, because a rejected choice must skip
                        ' the recording step after End Select.
                        Exit Sub
                    End If
                    ' Leaving the Select here stops the hidden-column check below from also
                    ' running when pct1 is visible.
                    Exit Select
                End If
                ' Reached only when pct1 is not visible, and applies the same filled-label rule to
                ' l1N1.
                If l1N1.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "2"
                If pct1.Visible = True Then
                    If lN2.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N2.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "3"
                If pct1.Visible = True Then
                    If lN3.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N3.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "4"
                If pct1.Visible = True Then
                    If lN4.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N4.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "5"
                If pct1.Visible = True Then
                    If lN5.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N5.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "6"
                If pct1.Visible = True Then
                    If lN6.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N6.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            ' Max and Min are handled exactly like the numbered rows, each with its own
            ' lNMax/l1NMax and lNMin/l1NMin labels. No value is read or compared here, only
            ' whether the label is empty.
            Case "Max"
                If pct1.Visible = True Then
                    If lNMax.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NMax.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Min"
                If pct1.Visible = True Then
                    If lNMin.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NMin.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            ' This case is indented differently, but its control flow matches the others: the
            ' visible-column check followed by Exit Select, otherwise the l1N2para check.
            Case "2 para"
                    If pct1.Visible = True Then
                        If lN2para.Text <> "" Then
                            MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                            cboNajava.Text = "Nema"
                            Exit Sub
                        End If
                        Exit Select
                    End If
                    If l1N2para.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                Exit Select
            Case "Triling"
                If pct1.Visible = True Then
                    If lNTriling.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NTriling.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Kenta"
                If pct1.Visible = True Then
                    If lNKenta.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NKenta.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Ful"
                If pct1.Visible = True Then
                    If lNFul.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NFul.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Kare"
                If pct1.Visible = True Then
                    If lNKare.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NKare.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            ' This is the last named category. Any text that matches none of these Case labels
            ' exactly goes to Case Else without a filled-field check.
            Case "Yamb"
                If pct1.Visible = True Then
                    If lNYamb.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NYamb.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            ' Has no statements, so "Nema" and any unlisted text are accepted without a
            ' filled-field check.
            Case Else
        End Select
        ' Tag is compared with the text "1". Only then is the choice copied to lNajava; with any
        ' other Tag value the choice is validated but not recorded. Example: with Tag "2" and
        ' cboNajava set to "Kenta", lNajava and Najava stay unchanged.
        If lBacanje.Tag = "1" Then
            lNajava.Text = cboNajava.Text
            ' Najava mirrors the recorded text: False only for "Nema", True for every other
            ' accepted choice.
            If cboNajava.Text = "Nema" Then
                Najava = False
            Else
                Najava = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Applies the same validation as cboNajava_SelectedIndexChanged to cboNajava1, checking the
    ''' very same lN.../l1N... labels. The only behavioural difference is that it records its choice
    ''' when lBacanje.Tag is "2".
    ''' </summary>
    Private Sub cboNajava1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboNajava1.SelectedIndexChanged
        'Veoma vazna promenljiva da tokom iscitavanja ne bi doslo do greske
        On Error Resume Next

        ' The blocking rule is the same as in the first handler: while Dirigovano is set,
        ' cboNajava1 is forced back to "Nema" and its nested event is silenced through
        ' mMain.bVecSeMenja.
        If Dirigovano = True Then
            If mMain.bVecSeMenja = True Then
                mMain.bVecSeMenja = False
                cboNajava1.Text = "Nema"
            Else
                MsgBox("Ne možete najaviti jer polje je dirigovano!", _
                    MsgBoxStyle.Exclamation)
                ' Set before the reset for the same reason as in the first handler: the nested
                ' SelectedIndexChanged raised by the assignment must see True.
                mMain.bVecSeMenja = True
                cboNajava1.Text = "Nema"
                mMain.bVecSeMenja = False
            End If
            Exit Sub
        End If
        ' pct1, not the combo box, decides the column, so choosing a category here tests the same
        ' label that choosing it in cboNajava would test at that moment.
        Select Case cboNajava1.Text
            Case "1"
                If pct1.Visible = True Then
                    If lN1.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N1.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "2"
                If pct1.Visible = True Then
                    If lN2.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N2.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "3"
                If pct1.Visible = True Then
                    If lN3.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N3.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "4"
                If pct1.Visible = True Then
                    If lN4.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N4.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "5"
                If pct1.Visible = True Then
                    If lN5.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N5.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "6"
                If pct1.Visible = True Then
                    If lN6.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N6.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Max"
                If pct1.Visible = True Then
                    If lNMax.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NMax.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Min"
                If pct1.Visible = True Then
                    If lNMin.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NMin.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "2 para"
                If pct1.Visible = True Then
                    If lN2para.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1N2para.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Triling"
                If pct1.Visible = True Then
                    If lNTriling.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                ' With pct1 hidden, a filled l1NTriling rejects the choice, and Exit Sub again
                ' keeps the rejected text out of lNajava.
                If l1NTriling.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Kenta"
                If pct1.Visible = True Then
                    If lNKenta.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NKenta.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Ful"
                If pct1.Visible = True Then
                    If lNFul.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NFul.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Kare"
                If pct1.Visible = True Then
                    If lNKare.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NKare.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            Case "Yamb"
                If pct1.Visible = True Then
                    If lNYamb.Text <> "" Then
                        MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                        cboNajava1.Text = "Nema"
                        Exit Sub
                    End If
                    Exit Select
                End If
                If l1NYamb.Text <> "" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Exclamation)
                    cboNajava1.Text = "Nema"
                    Exit Sub
                End If
                Exit Select
            ' Unlisted text, including "Nema", is accepted here too.
            Case Else
        End Select
        ' Only Tag "2" lets cboNajava1 write to lNajava, so for any one Tag value at most one of
        ' the two handlers records a choice.
        If lBacanje.Tag = "2" Then
            lNajava.Text = cboNajava1.Text
            ' Resetting this box to "Nema" sets Najava to False, so a later reset also withdraws
            ' the announcement, provided Tag is still "2".
            If cboNajava1.Text = "Nema" Then
                Najava = False
            Else
                Najava = True
            End If
        End If

    End Sub

#End Region

End Class
