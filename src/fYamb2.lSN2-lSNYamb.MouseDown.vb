' Right-click handlers for one row of table labels, all of which drive one shared pair of state:
' the SlNajava flag and the visibility of SN. Every handler runs the same guards in a fixed order,
' each showing a message box and leaving early on failure. The guards check, in turn, that pct1 is
' visible, that Upisano is not set, that lBacanje reads "1", that the clicked label is empty and
' that Najava is not set. Only when all of them pass is the toggle applied, so these handlers
' never switch SlNajava on or off while Najava is True. Left clicks pass through every handler
' with no effect.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    'Prazne poluge tabele-----------------------------------------------------------  
#Region "Prazne poluge tabele"
#Region "Slobodna najava"
    ''' <summary>
    ''' Acts only on the right button. The sender argument is ignored and the label is read through
    ''' its own field, so this handler only ever inspects lSN2.
    ''' </summary>
    Private Sub lSN2_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN2.MouseDown
        Dim SNlbl As Label
        ' SNlbl is used only for the empty-field check below. The cast does not change which
        ' control is read.
        SNlbl = CType(lSN2, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            ' RightButton is set before any guard, so it stays True even when a message box
            ' rejects the click and the sub exits. Any code that reads it sees every right click
            ' here, accepted or not.
            RightButton = True
            ' In a single-line If, both the MsgBox and the Exit Sub after the colon belong to
            ' Then, so the sub exits only when the condition holds.
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            ' Once Upisano is True, no label of this row can toggle anything until it is reset
            ' elsewhere, whatever the throw count.
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            ' The throw counter is compared as text, so only the exact string "1" passes. For
            ' example, after the second throw lBacanje shows "2" and the Else branch reports that
            ' announcing is allowed only after the first throw.
            If lBacanje.Text = "1" Then
                ' This check is reached only on throw "1". A filled label clicked on a later throw
                ' gets the throw message instead of this one.
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                ' Najava is only read in these handlers, never changed.
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                ' In a single-line If, every statement between Then and Else belongs to Then, so
                ' this line is a toggle. True becomes False with SN hidden, and False becomes True
                ' with SN shown. SlNajava is one shared flag, so a later right click on any empty
                ' label of this row, not only this one, switches it back.
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same guard chain as the lSN2 handler, bound to and reading lSN3. Any change to the rules has
    ''' to be repeated in every handler of this row.
    ''' </summary>
    Private Sub lSN3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN3.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSN3, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSN4. The empty check compares Text with the empty string, so a label holding
    ''' only a space counts as filled.
    ''' </summary>
    Private Sub lSN4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN4.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSN4, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSN5. The turn check runs first, so while pct1 is hidden the player sees only
    ''' the turn message, whatever Upisano or the throw count is.
    ''' </summary>
    Private Sub lSN5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN5.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSN5, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            ' Upisano is checked before the throw count, so after an entry the message concerns
            ' the entry even when lBacanje reads "1".
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSN6. A rejected click changes nothing but RightButton, so SlNajava and SN
    ''' keep whatever state they had.
    ''' </summary>
    Private Sub lSN6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN6.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSN6, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' The sub name spells lSNmax while Handles and the cast use lSNMax. Visual Basic identifiers
    ''' ignore case, so both refer to the same label field.
    ''' </summary>
    Private Sub lSNmax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNMax.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNMax, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSNMin, with the same case-insensitive match between the sub name and the
    ''' field.
    ''' </summary>
    Private Sub lSNmin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNMin.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNMin, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSN2para. The toggle records nothing about which label was clicked; only
    ''' SlNajava and SN.Visible change.
    ''' </summary>
    Private Sub lSN2para_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN2para.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSN2para, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSNTriling. A middle or other non-right button fails the first test and does
    ''' not even set RightButton.
    ''' </summary>
    Private Sub lSNtriling_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNTriling.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNTriling, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSNKenta. The Najava guard runs before the toggle, so while Najava is True an
    ''' already active SlNajava cannot be cleared from this row either.
    ''' </summary>
    Private Sub lSNKenta_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNKenta.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNKenta, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSNFul. The filled check comes before the Najava check, so a filled label
    ''' reports that it is filled even when Najava is set.
    ''' </summary>
    Private Sub lSNFul_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNFul.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNFul, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSNKare. MsgBox is modal, so the handler waits until the user dismisses each
    ''' warning before it exits.
    ''' </summary>
    Private Sub lSNKare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNKare.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNKare, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same chain for lSNYamb. Because the filled check exits first, SlNajava can only be switched
    ''' back by right-clicking an empty label of this row on throw "1".
    ''' </summary>
    Private Sub lSNYamb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSNYamb.MouseDown
        Dim SNlbl As Label
        SNlbl = CType(lSNYamb, Label)
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If Not pct1.Visible Then MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation) : Exit Sub
            If Upisano = True Then MsgBox("Već ste izvršili upis!", vbExclamation) : Exit Sub
            If lBacanje.Text = "1" Then
                If SNlbl.Text <> "" Then MsgBox("Polje je popunjeno!" & vbNewLine & "Izaberite bilo koje prazno polje.", vbInformation) : Exit Sub
                If Najava = True Then MsgBox("Drugo polje je najavljeno!", vbInformation) : Exit Sub
                ' Worked trace: with lBacanje at "1", lSNYamb empty, and both Najava and SlNajava
                ' False, a right click shows SN and sets SlNajava to True. A second identical
                ' click hides SN and sets SlNajava back to False.
                If SlNajava = True Then SlNajava = False : SN.Visible = False Else SN.Visible = True : SlNajava = True
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", vbInformation)
            End If
        End If
    End Sub

#End Region 'slobodna najava
#End Region 'polja tabele

End Class
