' Right-click handlers let the player whose turn it is announce one field in the announcement
' column, or toggle the free-announcement marker, before making an entry. Every handler runs the
' same gates in the same order: the click must be the right button, pct1 must be visible, Upisano
' must be false, and lBacanje must read "1". The label handlers share the form-level flag Najava,
' which they use to allow only one "N" marker at a time. They also share SlNajava and its
' indicator SN: a label announcement clears them, and lSN1 toggles them. RightButton is set True
' on every right click, whatever the outcome.
Partial Public Class fYamb2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Toggles the "N" announcement on lN3. A left click matches nothing here and has no effect.
    ''' The label is copied into l, so the rest of the body is identical to the other label handlers
    ''' apart from that assignment.
    ''' </summary>
    Private Sub lN3_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN3.MouseDown
        Dim l As Label = lN3
        If e.Button = Windows.Forms.MouseButtons.Right Then
            ' This is set before any check, so RightButton stays True even when a gate below
            ' rejects the click.
            RightButton = True
            ' A hidden pct1 means it is the other player's turn. The message reads "It's the other
            ' player's turn!" and nothing changes.
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Once an entry has been made this turn, no announcement can be placed or removed. The
            ' message reads "You have already made an entry!".
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' This is an exact string compare, so only the text "1" passes. After a second roll,
            ' or with an empty counter, the outer else shows "You can only announce after the
            ' first roll!".
            If lBacanje.Text = "1" Then
                ' Only an empty label or one holding "N" can be toggled, and any written score
                ' such as "24" stops here. And evaluates both sides, which does no harm because
                ' both are plain string compares.
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Any label announcement drops the free-announcement marker and hides SN. This
                ' runs before the next check, so the marker is cleared even when that check then
                ' refuses the click.
                If SlNajava Then SlNajava = False : SN.Visible = False
                ' While Najava is set, only the label that already shows "N" may continue. This is
                ' how an announcement on a second field is refused ("Another field is
                ' announced!").
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Worked case: an empty label with Najava False becomes "N" in red, and Najava
                ' becomes True. A second right click on the same label finds "N", clears the text,
                ' resets Najava and sets the foreground back to yellow.
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lN4.
    ''' </summary>
    Private Sub lN4_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN4.MouseDown
        Dim l As Label = lN4
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' If lN4 already shows a score such as "16", the click ends here with "The field
                ' is filled!" and no flag changes except RightButton.
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                ' Example: lN3 holds "N", so Najava is True. A right click on an empty lN4 arrives
                ' here with Text "" and is refused, and the marker on lN3 stays in place.
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Removing the announcement sets Najava back to False, which lets any other empty
                ' label be announced on a later right click.
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lN5.
    ''' </summary>
    Private Sub lN5_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN5.MouseDown
        Dim l As Label = lN5
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The roll counter is read from the label's text, not from a numeric field, so the
            ' label's display must stay exactly "1" for an announcement to be allowed.
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' "N" is the only text this handler writes, and removing it leaves the label
                ' empty, ready for a later entry.
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lN6.
    ''' </summary>
    Private Sub lN6_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN6.MouseDown
        Dim l As Label = lN6
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' Upisano is only read here, never written, so a finished entry keeps blocking
            ' announcements until other code resets it.
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                ' When lN6 itself holds "N", this check passes even though Najava is True, so the
                ' announcement can be removed.
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lNMax. The only difference is the color restored when
    ''' the announcement is removed.
    ''' </summary>
    Private Sub lNMax_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNMax.MouseDown
        Dim l As Label = lNMax
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' An empty lNMax or one showing "N" passes. Anything else counts as a filled
                ' field.
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    ' The color comes from lSample.ForeColor rather than fixed yellow, so a
                    ' cleared lNMax takes whatever color lSample has at that moment.
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = lSample.ForeColor
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lNMax handler, bound to lNMin, including the color taken from lSample on
    ''' removal.
    ''' </summary>
    Private Sub lNMin_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNMin.MouseDown
        Dim l As Label = lNMin
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Clearing SlNajava here means an announced field and the free-announcement marker
                ' are never both set by these handlers.
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    ' As with lNMax, the restored color follows lSample instead of being yellow.
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = lSample.ForeColor
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lN2para.
    ''' </summary>
    Private Sub lN2para_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lN2para.MouseDown
        Dim l As Label = lN2para
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' After the second or third roll, lBacanje no longer reads "1", so announcing or
            ' un-announcing lN2para is refused.
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    ' Setting the text to "N" and turning it red are paired, so a red "N" always
                    ' marks the single announced field.
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lNTriling.
    ''' </summary>
    Private Sub lNTriling_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNTriling.MouseDown
        Dim l As Label = lNTriling
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                ' Najava only says that some label is announced, not which one, so the label's own
                ' "N" text tells the owner apart from every other label.
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lNKenta.
    ''' </summary>
    Private Sub lNKenta_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNKenta.MouseDown
        Dim l As Label = lNKenta
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    ' Example: an empty lNKenta becomes a red "N" and Najava becomes True. A right
                    ' click on an empty lNFul is then refused until lNKenta is cleared again.
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lNFul.
    ''' </summary>
    Private Sub lNFul_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNFul.MouseDown
        Dim l As Label = lNFul
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' The filled-field message comes before the Najava check, so a filled lNFul
                ' reports "The field is filled!" even while another field is announced.
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lNKare.
    ''' </summary>
    Private Sub lNKare_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNKare.MouseDown
        Dim l As Label = lNKare
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' SN is hidden together with the flag, so the indicator's visibility keeps
                ' following SlNajava.
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Same flow as the lN3 handler, bound to lNYamb.
    ''' </summary>
    Private Sub lNYamb_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lNYamb.MouseDown
        Dim l As Label = lNYamb
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            ' The turn and entry gates run before the roll-count check, so their messages take
            ' priority over "only after the first roll".
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                If l.Text <> "" And l.Text <> "N" Then
                    MsgBox("Polje je popunjeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If SlNajava Then SlNajava = False : SN.Visible = False
                If Najava And l.Text <> "N" Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                If l.Text = "N" Then
                    l.Text = "" : Najava = False : RightButton = True : l.ForeColor = System.Drawing.Color.Yellow
                Else : l.Text = "N" : Najava = True : l.ForeColor = System.Drawing.Color.Red
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Toggles the free-announcement marker instead of a label announcement. It shares the turn,
    ''' entry and roll gates but never changes lSN1's text or color.
    ''' </summary>
    Private Sub lSN1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lSN1.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Right Then
            RightButton = True
            If pct1.Visible = False Then
                MsgBox("Na redu je drugi igrač!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If Upisano Then
                MsgBox("Već ste izvršili upis!", MsgBoxStyle.Exclamation)
                Exit Sub
            End If
            If lBacanje.Text = "1" Then
                ' Any text blocks here, including "N". The message adds "Choose any empty field."
                If lSN1.Text <> "" Then
                    MsgBox("Polje je popunjeno!" + vbNewLine + "Izaberite bilo koje prazno polje.", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' Refused whenever a label announcement is active, so an "N" must be removed
                ' before the free marker can be set.
                If Najava Then
                    MsgBox("Drugo polje je najavljeno!", MsgBoxStyle.Information)
                    Exit Sub
                End If
                ' If mMain.SlNajava is set, the flag is cleared and SN is hidden. Otherwise SN is
                ' shown and SlNajava is set. Najava is left untouched either way.
                If mMain.SlNajava Then
                    SlNajava = False : SN.Visible = False
                Else : SN.Visible = True : SlNajava = True
                End If
            Else : MsgBox("Možete najaviti samo posle prvog bacanja!", MsgBoxStyle.Information)
            End If
        End If
    End Sub

End Class
