''' <summary>
''' An options dialog that copies user preferences from My.Settings into checkboxes, color swatches,
''' dice-set radio buttons and a path text box, lets the user change them, and writes them back only
''' when the accept button is clicked. Load fills the controls. The CheckedChanged handlers keep
''' each dependent button's Enabled state in step with its checkbox or radio button. Accept copies
''' the control state back, maps the chosen dice set to six strings in kockica1 to kockica6, saves,
''' and closes. Cancel closes without touching My.Settings, so all edits made in the form are
''' dropped.
''' </summary>
Public Class fOpcije

    Private Sub fOpcije_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Any failure while reading a setting, such as a missing key or a value that cannot
        ' convert to the control's property type, jumps to Err, which shows the message and closes
        ' the form instead of leaving it half filled.
        On Error GoTo Err

        chkZvuk.Checked = My.Settings("bZvuk")
        chkPotezi.Checked = My.Settings("bPotezi")
        chkBoje.Checked = My.Settings("bBoje")
        chkScreens.Checked = My.Settings("bScreens")
        chkTrajanje.Checked = My.Settings("bVreme")
        chkPesma.Checked = My.Settings("bMuzika")
        txtURL.Text = My.Settings("sURL")

        ' The Enabled state is set here by hand because assigning chkBoje.Checked above raises
        ' CheckedChanged only when the value actually changes, so the handler does not run when
        ' the stored value equals the designer default.
        If chkBoje.Checked = True Then
            bojaYamb.Enabled = True
            bojaMaxResult.Enabled = True
            bojaNula.Enabled = True
        Else
            bojaYamb.Enabled = False
            bojaMaxResult.Enabled = False
            bojaNula.Enabled = False
        End If

        bojaYamb.BackColor = My.Settings("colorYamb")
        bojaMaxResult.BackColor = My.Settings("colorMaxResult")
        bojaNula.BackColor = My.Settings("colorZero")

        ' The setting is compared as a string. A value matching none of the five cases leaves
        ' whichever radio button the designer had checked. The custom case enables cCustom itself
        ' because optCustom's handler does not fire if that button was already checked.
        Select Case My.Settings("kockice")
            Case "1"
                opt1.Checked = True
            Case "2"
                opt2.Checked = True
            Case "3"
                opt3.Checked = True
            Case "4"
                opt4.Checked = True
            Case "custom"
                optCustom.Checked = True
                cCustom.Enabled = True
        End Select

        ' This is set here for the same reason as the color swatches: chkPesma_CheckedChanged may
        ' not have run during loading.
        If chkPesma.Checked = True Then
            cIzaberiPesmu.Enabled = True
        Else
            cIzaberiPesmu.Enabled = False
        End If

        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Me.Close()
    End Sub

    Private Sub cPonisti_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cPonisti.Click
        ' Errors are ignored so that a failed sound never stops the form from closing.
        On Error Resume Next

        sndPlay("click.wav")
        Me.Close()
    End Sub

    Private Sub cPonisti_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cPonisti.MouseEnter
        On Error Resume Next

        sndPlay("click.wav")
    End Sub

    Private Sub cPrihvati_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cPrihvati.Click
        On Error GoTo Err

        Cursor.Current = Cursors.WaitCursor
        sndPlay("click.wav")

        ' These assignments change My.Settings only in memory. Nothing is persisted until Save
        ' below, so an error before that point leaves the changed values live for this session but
        ' unsaved.
        My.Settings("bZvuk") = chkZvuk.Checked
        My.Settings("bPotezi") = chkPotezi.Checked
        My.Settings("bScreens") = chkScreens.Checked
        My.Settings("bVreme") = chkTrajanje.Checked
        My.Settings("bMuzika") = chkPesma.Checked
        My.Settings("sURL") = txtURL.Text
        My.Settings("bBoje") = chkBoje.Checked
        My.Settings("colorYamb") = bojaYamb.BackColor
        My.Settings("colorMaxResult") = bojaMaxResult.BackColor
        My.Settings("colorZero") = bojaNula.BackColor

        ' If none of the options is checked, kockice keeps the value it had at load. If more than
        ' one were checked, the last one in this order wins.
        If opt1.Checked = True Then My.Settings("kockice") = "1"
        If opt2.Checked = True Then My.Settings("kockice") = "2"
        If opt3.Checked = True Then My.Settings("kockice") = "3"
        If opt4.Checked = True Then My.Settings("kockice") = "4"
        If optCustom.Checked = True Then My.Settings("kockice") = "custom"

        ' For example, with opt3 selected, kockice is "3" and kockica1 to kockica6 become "t1" to
        ' "t6". These variables are assigned only here, when the user accepts, and not during
        ' Load.
        Select Case My.Settings("kockice")
            Case "1"
                kockica1 = "i1"
                kockica2 = "i2"
                kockica3 = "i3"
                kockica4 = "i4"
                kockica5 = "i5"
                kockica6 = "i6"
            Case "2"
                kockica1 = "k1"
                kockica2 = "k2"
                kockica3 = "k3"
                kockica4 = "k4"
                kockica5 = "k5"
                kockica6 = "k6"
            Case "3"
                kockica1 = "t1"
                kockica2 = "t2"
                kockica3 = "t3"
                kockica4 = "t4"
                kockica5 = "t5"
                kockica6 = "t6"
            Case "4"
                kockica1 = "b1"
                kockica2 = "b2"
                kockica3 = "b3"
                kockica4 = "b4"
                kockica5 = "b5"
                kockica6 = "b6"
            Case "custom"
                kockica1 = "custom1"
                kockica2 = "custom2"
                kockica3 = "custom3"
                kockica4 = "custom4"
                kockica5 = "custom5"
                kockica6 = "custom6"
        End Select

        Cursor.Current = Cursors.Default
        ' The cursor is restored before saving. The error path also restores it, so the wait
        ' cursor is never left showing when the form closes.
        My.Settings.Save()
        Me.Close()
        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Cursor.Current = Cursors.Default
        Me.Close()
    End Sub

    Private Sub cPrihvati_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cPrihvati.MouseEnter
        On Error Resume Next

        sndPlay("click.wav")
    End Sub

    ''' <summary>
    ''' Clicking a dice preview checks its radio button, which in turn raises that button's
    ''' CheckedChanged handler.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        On Error Resume Next

        opt1.Checked = True
    End Sub

    Private Sub PictureBox2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox2.Click
        On Error Resume Next

        opt2.Checked = True
    End Sub

    Private Sub PictureBox3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox3.Click
        On Error Resume Next

        opt3.Checked = True
    End Sub

    Private Sub PictureBox4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox4.Click
        On Error Resume Next

        opt4.Checked = True
    End Sub

    Private Sub PictureBox5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox5.Click
        On Error Resume Next

        optCustom.Checked = True
    End Sub

    ''' <summary>
    ''' cCustom can be used only while the custom dice set is selected.
    ''' </summary>
    Private Sub optCustom_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optCustom.CheckedChanged
        On Error Resume Next

        If optCustom.Checked = True Then
            cCustom.Enabled = True
        Else
            cCustom.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Each of the opt1 to opt4 handlers tests optCustom rather than its own button, so cCustom
    ''' follows optCustom whichever button raised the event.
    ''' </summary>
    Private Sub opt4_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt4.CheckedChanged
        On Error Resume Next

        If optCustom.Checked = True Then
            cCustom.Enabled = True
        Else
            cCustom.Enabled = False
        End If
    End Sub

    Private Sub opt3_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt3.CheckedChanged
        On Error Resume Next

        If optCustom.Checked = True Then
            cCustom.Enabled = True
        Else
            cCustom.Enabled = False
        End If
    End Sub

    Private Sub opt2_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt2.CheckedChanged
        On Error Resume Next

        If optCustom.Checked = True Then
            cCustom.Enabled = True
        Else
            cCustom.Enabled = False
        End If
    End Sub

    Private Sub opt1_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles opt1.CheckedChanged
        On Error Resume Next

        If optCustom.Checked = True Then
            cCustom.Enabled = True
        Else
            cCustom.Enabled = False
        End If
    End Sub

    Private Sub cCustom_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cCustom.Click
        ' The form is opened modeless with this form as its owner, so the options form stays
        ' usable. Each click creates a new instance.
        Dim f As New fCustom
        f.Show(Me)
    End Sub

    Private Sub bojaYamb_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bojaYamb.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' The color dialog starts at the swatch's current color.
        clrMain.Color = bojaYamb.BackColor
        clrMain.ShowDialog()
        ' Comparing against Nothing tests for Color.Empty. The DialogResult is not checked, so on
        ' Cancel the dialog still holds the preset color and the swatch is simply given back its
        ' own color.
        If clrMain.Color = Nothing Then Exit Sub
        bojaYamb.BackColor = clrMain.Color
    End Sub

    Private Sub bojaMaxResult_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bojaMaxResult.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' This works the same as the Yamb swatch: the preset color comes back unchanged on Cancel.
        clrMain.Color = bojaMaxResult.BackColor
        clrMain.ShowDialog()
        If clrMain.Color = Nothing Then Exit Sub
        bojaMaxResult.BackColor = clrMain.Color
    End Sub

    Private Sub bojaNula_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles bojaNula.Click
        On Error Resume Next

        sndPlay("click.wav")
        ' This works the same as the other swatches: the preset color comes back unchanged on
        ' Cancel.
        clrMain.Color = bojaNula.BackColor
        clrMain.ShowDialog()
        If clrMain.Color = Nothing Then Exit Sub
        bojaNula.BackColor = clrMain.Color
    End Sub

    ''' <summary>
    ''' This has no error handler. It only toggles the three swatches, and their colors are kept
    ''' while they are disabled.
    ''' </summary>
    Private Sub chkBoje_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkBoje.CheckedChanged
        If chkBoje.Checked = True Then
            bojaYamb.Enabled = True
            bojaMaxResult.Enabled = True
            bojaNula.Enabled = True
        Else
            bojaYamb.Enabled = False
            bojaMaxResult.Enabled = False
            bojaNula.Enabled = False
        End If
    End Sub

    Private Sub cDefault_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cDefault.MouseEnter
        On Error Resume Next

        sndPlay("click.wav")
    End Sub

    Private Sub bojaYamb_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles bojaYamb.Paint

    End Sub

    ''' <summary>
    ''' This resets only the swatches on screen, and nothing is stored until Accept. The zero color
    ''' comes from the colorZeroDefault setting, while the other two are fixed in code.
    ''' </summary>
    Private Sub cDefault_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cDefault.Click
        On Error Resume Next

        bojaYamb.BackColor = Color.Crimson
        bojaMaxResult.BackColor = Color.White
        bojaNula.BackColor = My.Settings("colorZeroDefault")
    End Sub

    Private Sub cIzaberiPesmu_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberiPesmu.Click
        On Error GoTo Err

        ' The dialog result is not checked. On Cancel, FileName keeps its earlier value: if that
        ' is empty the method exits with no change, otherwise the earlier path is written into
        ' txtURL again.
        cdbOpen.ShowDialog(Me)
        Dim sURL As String = cdbOpen.FileName()
        If sURL = "" Then Exit Sub
        txtURL.Text = sURL

        Exit Sub
Err:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' This keeps the song picker usable only while music is enabled. It mirrors the check done in
    ''' Load.
    ''' </summary>
    Private Sub chkPesma_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkPesma.CheckedChanged
        If chkPesma.Checked = True Then
            cIzaberiPesmu.Enabled = True
        Else
            cIzaberiPesmu.Enabled = False
        End If
    End Sub
End Class
