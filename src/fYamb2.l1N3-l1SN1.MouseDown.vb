' Right-click handlers for a column of score labels let the player on turn announce one cell after
' the first throw. A right-click marks the cell with "N" in red and sets the form-level Najava
' flag, and a second right-click on the same cell clears it. Every handler checks, in the same
' order, that pct2 is visible, that Upisano is not set and that lBacanje reads "1". Najava and
' SlNajava are shared by all handlers, and these handlers never set both at once: l1SN1 toggles
' SlNajava together with SN1's visibility, and any cell handler cancels an active SlNajava instead
' of announcing. Clicks with any button other than the right one have no effect here.
Option Explicit On
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Right-click handler for l1N3. The same guards and the same toggle are repeated in each cell
    ''' handler below, so a change to the announce rules has to be made in every one of them.
    ''' </summary>
    Private Sub l1N3_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N3.MouseDown
        ' Local alias, so the body matches the other handlers except for this assignment and the
        ' colour restored when an announcement is withdrawn.
        Dim lbl3 As Label = l1N3
        ' Only the right button is handled; a left click leaves the label and every flag
        ' unchanged.
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' RightButton is set before any guard runs, so it is True even when a message box
            ' below rejects the click.
            RightButton = True
            ' When pct2 is hidden, the handler warns that it is the other player's turn and stops
            ' before touching any flag.
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Once Upisano is True ("you have already made an entry"), announcing is refused
            ' before the cell's content is even looked at.
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Announcing is allowed only while lBacanje reads exactly "1"; any other text, such as
            ' "2", "3" or empty, goes to the Else message saying an announcement is possible only
            ' after the first throw.
            If lBacanje.Text = "1" Then
                ' A cell holding a score is refused, an empty cell may be announced, and a cell
                ' showing "N" is let through so the same right-click can withdraw it. And does not
                ' short-circuit, so both string comparisons always run.
                If Not lbl3.Text = "" And Not lbl3.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Example: SN1 is showing (SlNajava True) and the player right-clicks an empty
                ' l1N3. SlNajava becomes False, SN1 is hidden and the handler ends, so l1N3 stays
                ' empty and a second right-click is needed to announce it.
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                ' Najava is a single flag for the whole column. With another cell already showing
                ' "N", this one is refused, while the cell that holds the "N" passes so it can be
                ' cleared.
                If Najava And Not lbl3.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' "N" marks this cell as the announced one. Clearing it drops Najava, so another
                ' cell or SN1 can be announced afterwards.
                If lbl3.Text = "N" Then
                    lbl3.Text = ""
                    Najava = False
                    RightButton = True
                    ' Yellow is the colour an un-announced cell gets back here; l1NMax and l1NMin
                    ' use lSample.ForeColor instead.
                    lbl3.ForeColor = Color.Yellow
                Else
                    ' Example: on the first throw, with the cell empty and both flags False, the
                    ' text becomes "N" in red and Najava becomes True. A right-click on l1N4 then
                    ' gets the "another field is announced" message.
                    lbl3.Text = "N"
                    Najava = True
                    lbl3.ForeColor = Color.Red
                End If
            Else
                ' Reached for a right-click on any throw other than the first, whatever the cell
                ' holds.
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        ' Only the local alias is cleared; the label keeps whatever text and colour were set
        ' above.
        lbl3 = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1N4, with the same guards, the same order and the same toggle as
    ''' l1N3.
    ''' </summary>
    Private Sub l1N4_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N4.MouseDown
        Dim lbl4 As Label = l1N4
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' An empty cell or an "N" passes; any score text stops the handler with "the field
                ' is filled".
                If Not lbl4.Text = "" And Not lbl4.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' This cancel path returns before the Najava check, so a click here with SN1
                ' active never reaches the toggle.
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                ' Example: l1N4 shows "N" and Najava is True. This check is skipped because the
                ' cell itself is "N", and the toggle below clears it to empty, yellow text with
                ' Najava False.
                If Najava And Not lbl4.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If lbl4.Text = "N" Then
                    lbl4.Text = ""
                    Najava = False
                    RightButton = True
                    lbl4.ForeColor = Color.Yellow
                Else
                    lbl4.Text = "N"
                    Najava = True
                    lbl4.ForeColor = Color.Red
                End If
            Else
                ' Shown only for a right-click while lBacanje holds anything other than "1".
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lbl4 = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1N5, identical in its checks and toggle to the handlers above.
    ''' </summary>
    Private Sub l1N5_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N5.MouseDown
        Dim lbl5 As Label = l1N5
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' Only "" and "N" pass, so an announcement can never be put on a cell that already
                ' has a value.
                If Not lbl5.Text = "" And Not lbl5.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Checked ahead of Najava. These handlers never leave both flags set, so at most
                ' one of the two checks can fire on a click.
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lbl5.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Withdrawal and announcement share one click path; which one happens depends only
                ' on whether the cell currently shows "N".
                If lbl5.Text = "N" Then
                    lbl5.Text = ""
                    Najava = False
                    RightButton = True
                    lbl5.ForeColor = Color.Yellow
                Else
                    lbl5.Text = "N"
                    Najava = True
                    lbl5.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lbl5 = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1N6, following the same sequence as the other cell handlers.
    ''' </summary>
    Private Sub l1N6_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N6.MouseDown
        Dim lbl6 As Label = l1N6
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lbl6.Text = "" And Not lbl6.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                ' With Najava True and l1N6 not the announced cell, the click is refused and
                ' nothing changes.
                If Najava And Not lbl6.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Clearing sets Text to "" rather than to a score, so the cell counts as empty for
                ' the next right-click.
                If lbl6.Text = "N" Then
                    lbl6.Text = ""
                    Najava = False
                    RightButton = True
                    lbl6.ForeColor = Color.Yellow
                Else
                    lbl6.Text = "N"
                    Najava = True
                    lbl6.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lbl6 = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NMax. The guards and the toggle match the other cells; only the
    ''' colour restored on withdrawal differs.
    ''' </summary>
    Private Sub l1NMax_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NMax.MouseDown
        Dim lblMax As Label = l1NMax
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' Same filled-cell rule as the other cells: any text other than "" or "N" is
                ' treated as a written score.
                If Not lblMax.Text = "" And Not lblMax.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lblMax.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If lblMax.Text = "N" Then
                    lblMax.Text = ""
                    Najava = False
                    RightButton = True
                    ' On withdrawal the colour is copied from lSample.ForeColor instead of set to
                    ' yellow, so this cell follows whatever colour lSample currently has.
                    lblMax.ForeColor = lSample.ForeColor
                Else
                    lblMax.Text = "N"
                    Najava = True
                    ' Red marks the announced cell here as in every other handler, whatever colour
                    ' the cell had before.
                    lblMax.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblMax = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NMin, with the same rules as l1NMax, including the colour taken
    ''' from lSample on withdrawal.
    ''' </summary>
    Private Sub l1NMin_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NMin.MouseDown
        Dim lblMin As Label = l1NMin
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lblMin.Text = "" And Not lblMin.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                ' Example: l1NMax shows "N" with Najava True, and a right-click lands on an empty
                ' l1NMin. This check fires, and the cell stays empty.
                If Najava And Not lblMin.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If lblMin.Text = "N" Then
                    lblMin.Text = ""
                    Najava = False
                    RightButton = True
                    ' The colour is restored from lSample.ForeColor, matching l1NMax rather than
                    ' the yellow used by the other cells.
                    lblMin.ForeColor = lSample.ForeColor
                Else
                    lblMin.Text = "N"
                    Najava = True
                    lblMin.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblMin = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1N2para, with the same guards and toggle as the other cells.
    ''' </summary>
    Private Sub l1N2para_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1N2para.MouseDown
        Dim lbl2para As Label = l1N2para
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lbl2para.Text = "" And Not lbl2para.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lbl2para.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Toggle: a second right-click on the announced l1N2para empties it and makes the
                ' column free for a new announcement.
                If lbl2para.Text = "N" Then
                    lbl2para.Text = ""
                    Najava = False
                    RightButton = True
                    lbl2para.ForeColor = Color.Yellow
                Else
                    ' Announcing sets Najava, which makes every other cell and l1SN1 refuse
                    ' right-clicks until this one is withdrawn.
                    lbl2para.Text = "N"
                    Najava = True
                    lbl2para.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lbl2para = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NTriling, with the same checks in the same order as the other
    ''' cells.
    ''' </summary>
    Private Sub l1NTriling_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NTriling.MouseDown
        Dim lblTriling As Label = l1NTriling
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' A scored l1NTriling is rejected with "the field is filled", even when no
                ' announcement is active.
                If Not lblTriling.Text = "" And Not lblTriling.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lblTriling.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Only the cell that shows "N" can release Najava; an empty cell never clears the
                ' flag.
                If lblTriling.Text = "N" Then
                    lblTriling.Text = ""
                    Najava = False
                    RightButton = True
                    lblTriling.ForeColor = Color.Yellow
                Else
                    lblTriling.Text = "N"
                    Najava = True
                    lblTriling.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblTriling = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NKenta, with the same checks and toggle as the other cells.
    ''' </summary>
    Private Sub l1NKenta_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NKenta.MouseDown
        Dim lblKenta As Label = l1NKenta
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lblKenta.Text = "" And Not lblKenta.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' An active SN1 is cancelled first, so the click does not announce l1NKenta; the
                ' player has to right-click again.
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lblKenta.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If lblKenta.Text = "N" Then
                    lblKenta.Text = ""
                    Najava = False
                    RightButton = True
                    lblKenta.ForeColor = Color.Yellow
                Else
                    lblKenta.Text = "N"
                    Najava = True
                    lblKenta.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblKenta = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NFul, with the same checks and toggle as the other cells.
    ''' </summary>
    Private Sub l1NFul_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NFul.MouseDown
        Dim lblFul As Label = l1NFul
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lblFul.Text = "" And Not lblFul.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                ' Refuses when another cell holds the announcement, so two cells never show "N"
                ' through these handlers.
                If Najava And Not lblFul.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If lblFul.Text = "N" Then
                    lblFul.Text = ""
                    Najava = False
                    RightButton = True
                    lblFul.ForeColor = Color.Yellow
                Else
                    lblFul.Text = "N"
                    Najava = True
                    lblFul.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblFul = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NKare, with the same checks and toggle as the other cells.
    ''' </summary>
    Private Sub l1NKare_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NKare.MouseDown
        Dim lblKare As Label = l1NKare
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lblKare.Text = "" And Not lblKare.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lblKare.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Example: l1NKare shows "N" after the first throw, so the click empties it, turns
                ' it yellow and sets Najava to False.
                If lblKare.Text = "N" Then
                    lblKare.Text = ""
                    Najava = False
                    RightButton = True
                    lblKare.ForeColor = Color.Yellow
                Else
                    lblKare.Text = "N"
                    Najava = True
                    lblKare.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblKare = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1NYamb, the last cell handler, with the same checks and toggle as
    ''' the others.
    ''' </summary>
    Private Sub l1NYamb_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1NYamb.MouseDown
        Dim lblYamb As Label = l1NYamb
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If Not lblYamb.Text = "" And Not lblYamb.Text = "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then 'ako je najava barem na SN1 (može i na SN2 SN3 SN4)
                    SlNajava = False
                    SN1.Visible = False
                    Exit Sub 'isključuje se ukoliko je upaljena bez obzira kako je upaljena, male ili obične 
                End If
                If Najava And Not lblYamb.Text = "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' The Else branch also covers an empty cell, which is the only other text that can
                ' reach this point.
                If lblYamb.Text = "N" Then
                    lblYamb.Text = ""
                    Najava = False
                    RightButton = True
                    lblYamb.ForeColor = Color.Yellow
                Else
                    lblYamb.Text = "N"
                    Najava = True
                    lblYamb.ForeColor = Color.Red
                End If
            Else
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        lblYamb = Nothing
    End Sub

    ''' <summary>
    ''' Right-click handler for l1SN1. Instead of writing "N" into its own label, it toggles
    ''' SlNajava together with the visibility of SN1.
    ''' </summary>
    Private Sub l1SN1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles l1SN1.MouseDown
        Dim lblSN1 As Label = l1SN1
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct2.Visible Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano = True Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' Unlike the cell handlers, any text at all is refused here, including "N", and
                ' the message adds "choose any empty field".
                If Not lblSN1.Text = "" Then
                    MsgBox("Polje je popunjeno!" & vbCrLf & "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Najava is checked before the toggle, so SN1 cannot be switched on or off while a
                ' cell holds the announcement. The cell handlers check the two flags in the
                ' opposite order.
                If Najava Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' SlNajava and SN1.Visible are always changed together here, so SN1 showing
                ' matches SlNajava being True for clicks handled by this method.
                If SlNajava Then
                    SlNajava = False
                    SN1.Visible = False
                Else
                    ' Example: the first throw, an empty l1SN1 and Najava False. SN1 appears and
                    ' SlNajava becomes True, and the next right-click on an empty cell only
                    ' cancels it.
                    SN1.Visible = True
                    SlNajava = True
                End If
            Else
                ' Same message as in the cell handlers: the announcement can only be toggled while
                ' lBacanje reads "1".
                MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
        ' The alias is never used for writing here; l1SN1's text and colour stay as they were.
        lblSN1 = Nothing
    End Sub

End Class
