''' <summary>
''' Lets the user choose up to six image files, previewing each in a picture box with its path in a
''' matching text box, and remembers each choice in the application settings custom1 through
''' custom6. On load, each stored path that still names an existing file is shown again. Each pick
''' button opens the one shared file dialog, fills its own slot and saves the settings at once. The
''' buttons play a click sound through sndPlay on hover, and the pick buttons also play it on click.
''' </summary>
Public Class fCustom

    Private Sub cZatvori_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cZatvori.Click
        ' Unlike the pick buttons, closing plays no sound on click, and nothing needs saving here
        ' because each pick already saved the settings.
        Close()
    End Sub

    Private Sub fCustom_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Resume Next lets a stored path that makes Dir or the picture box raise an error fall
        ' through to the next statement, so the remaining slots still load.
        On Error Resume Next
        ' Dir gives back no name when the file is absent, so a slot whose stored file was moved or
        ' deleted stays blank instead of showing a broken image.
        If Dir(My.Settings.custom1) <> "" Then
            pct1.ImageLocation = My.Settings.custom1
            txt1.Text = My.Settings.custom1
        End If
        If Dir(My.Settings.custom2) <> "" Then
            pct2.ImageLocation = My.Settings.custom2
            txt2.Text = My.Settings.custom2
        End If
        If Dir(My.Settings.custom3) <> "" Then
            pct3.ImageLocation = My.Settings.custom3
            txt3.Text = My.Settings.custom3
        End If
        If Dir(My.Settings.custom4) <> "" Then
            pct4.ImageLocation = My.Settings.custom4
            txt4.Text = My.Settings.custom4
        End If
        If Dir(My.Settings.custom5) <> "" Then
            pct5.ImageLocation = My.Settings.custom5
            txt5.Text = My.Settings.custom5
        End If
        If Dir(My.Settings.custom6) <> "" Then
            pct6.ImageLocation = My.Settings.custom6
            txt6.Text = My.Settings.custom6
        End If
        On Error GoTo L0
        Exit Sub
L0:
        MsgBox(Err.Description)
    End Sub

    Private Sub cIzaberi1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi1.Click
        On Error GoTo L0
        sndPlay("click.wav")
        ' cdbOpen is shared by all six slots, so its FileName is cleared first. A cancelled dialog
        ' then leaves it empty and fails the test below, rather than re-applying the file last
        ' picked for another slot.
        cdbOpen.FileName = ""
        cdbOpen.ShowDialog()
        If cdbOpen.FileName <> "" Then
            txt1.Text = cdbOpen.FileName
            pct1.ImageLocation = cdbOpen.FileName
            ' The setting changes only on a real pick, so cancelling keeps the earlier path.
            My.Settings.custom1 = cdbOpen.FileName
        End If
        ' Save runs even after a cancel, writing the unchanged values back. Saving here is what
        ' makes the pick survive a restart and reach fCustom_Load.
        My.Settings.Save()
        Exit Sub
L0:
        ' An error from the sound, the dialog or the save is shown as a critical message, and the
        ' rest of the handler is skipped.
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' The same steps as slot 1, applied to txt2, pct2 and custom2. The six pick handlers differ
    ''' only in these targets, so a change to one normally has to be repeated in all.
    ''' </summary>
    Private Sub cIzaberi2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi2.Click
        On Error GoTo L0
        sndPlay("click.wav")
        cdbOpen.FileName = ""
        cdbOpen.ShowDialog()
        If cdbOpen.FileName <> "" Then
            txt2.Text = cdbOpen.FileName
            pct2.ImageLocation = cdbOpen.FileName
            My.Settings.custom2 = cdbOpen.FileName
        End If
        My.Settings.Save()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub cIzaberi3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi3.Click
        On Error GoTo L0
        sndPlay("click.wav")
        cdbOpen.FileName = ""
        cdbOpen.ShowDialog()
        If cdbOpen.FileName <> "" Then
            txt3.Text = cdbOpen.FileName
            pct3.ImageLocation = cdbOpen.FileName
            My.Settings.custom3 = cdbOpen.FileName
        End If
        My.Settings.Save()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub cIzaberi4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi4.Click
        On Error GoTo L0
        sndPlay("click.wav")
        cdbOpen.FileName = ""
        cdbOpen.ShowDialog()
        If cdbOpen.FileName <> "" Then
            txt4.Text = cdbOpen.FileName
            pct4.ImageLocation = cdbOpen.FileName
            My.Settings.custom4 = cdbOpen.FileName
        End If
        My.Settings.Save()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub cIzaberi5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi5.Click
        On Error GoTo L0
        sndPlay("click.wav")
        cdbOpen.FileName = ""
        cdbOpen.ShowDialog()
        If cdbOpen.FileName <> "" Then
            txt5.Text = cdbOpen.FileName
            pct5.ImageLocation = cdbOpen.FileName
            My.Settings.custom5 = cdbOpen.FileName
        End If
        My.Settings.Save()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub cIzaberi6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi6.Click
        On Error GoTo L0
        sndPlay("click.wav")
        cdbOpen.FileName = ""
        cdbOpen.ShowDialog()
        If cdbOpen.FileName <> "" Then
            txt6.Text = cdbOpen.FileName
            pct6.ImageLocation = cdbOpen.FileName
            My.Settings.custom6 = cdbOpen.FileName
        End If
        My.Settings.Save()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    Private Sub cIzaberi1_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi1.MouseEnter
        ' Errors from sndPlay are swallowed so that hovering never shows a message or interrupts
        ' the user.
        On Error Resume Next
        sndPlay("click.wav")
    End Sub

    Private Sub cIzaberi2_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi2.MouseEnter
        On Error Resume Next
        sndPlay("click.wav")
    End Sub

    Private Sub cIzaberi3_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi3.MouseEnter
        On Error Resume Next
        sndPlay("click.wav")
    End Sub

    Private Sub cIzaberi4_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi4.MouseEnter
        On Error Resume Next
        sndPlay("click.wav")
    End Sub

    Private Sub cIzaberi5_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi5.MouseEnter
        On Error Resume Next
        sndPlay("click.wav")
    End Sub

    Private Sub cIzaberi6_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzaberi6.MouseEnter
        On Error Resume Next
        sndPlay("click.wav")
    End Sub

    ''' <summary>
    ''' The close button gets the same silent hover sound as the pick buttons.
    ''' </summary>
    Private Sub cZatvori_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cZatvori.MouseEnter
        On Error Resume Next
        sndPlay("click.wav")
    End Sub
End Class
