''' <summary>
''' Help window with three content panels and a close button. Each button plays the click sound on
''' hover and on click. Each of the three section buttons shows its own panel and hides the other
''' two, so one section is visible at a time. The close button closes the window, and loading the
''' window fills in the version label.
''' </summary>
Public Class fPomoc
    Private Sub cZatvori_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cZatvori.Click
        ' Any error from the sound call or from closing jumps to gr, where its description is
        ' shown in a message box instead of being raised.
        On Error GoTo gr
        mMain.sndPlay("click.wav")
        Me.Close()
        Exit Sub
gr:
        MsgBox(Err.Description)
    End Sub

    Private Sub cOIgri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cOIgri.Click
        On Error GoTo gr
        mMain.sndPlay("click.wav")
        ' Each section handler sets all three panels, so a panel added to the form must be set in
        ' all three handlers.
        pPravila.Visible = False
        pOIgri.Visible = True
        pBodovanje.Visible = False
        Exit Sub
gr:
        MsgBox(Err.Description)
    End Sub

    Private Sub cPravila_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cPravila.Click
        On Error GoTo gr
        mMain.sndPlay("click.wav")
        pPravila.Visible = True
        pOIgri.Visible = False
        pBodovanje.Visible = False
        Exit Sub
gr:
        MsgBox(Err.Description)
    End Sub

    Private Sub cBodovanje_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cBodovanje.Click
        On Error GoTo gr
        mMain.sndPlay("click.wav")
        pPravila.Visible = False
        pOIgri.Visible = False
        pBodovanje.Visible = True
        Exit Sub
gr:
        MsgBox(Err.Description)
    End Sub

    Private Sub cOIgri_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cOIgri.MouseEnter
        ' Errors are ignored, so a failed sound on hover shows nothing.
        On Error Resume Next
        mMain.sndPlay("click.wav")
    End Sub

    Private Sub cPravila_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cPravila.MouseEnter
        On Error Resume Next
        mMain.sndPlay("click.wav")
    End Sub

    Private Sub cBodovanje_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cBodovanje.MouseEnter
        On Error Resume Next
        mMain.sndPlay("click.wav")
    End Sub

    Private Sub cZatvori_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cZatvori.MouseEnter
        On Error Resume Next
        mMain.sndPlay("click.wav")
    End Sub

    Private Sub fPomoc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next : 'ovde je neophodno kako ne bi doslo do exceptiona prilikom startovanja programa
        lVersion.Text = "v" & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor
    End Sub
End Class
