' Shows two persisted ten-row high-score tables on this form. One uses keys Naj1…Naj10, the other
' Naj4_1…Naj4_10. Lets the user wipe either table and open the screenshot saved for any row. Every
' value lives in My.Settings under paired keys: a name key, a "rez" score key and an "_ID" key.
' The Load handler copies names and scores into labels. Each wipe handler deletes the screenshots,
' resets the keys, refreshes the labels and saves. Each score-label click handler rebuilds the
' same screenshot path from the score and ID and passes it to ShowPic. Deletion and viewing both
' rely on that one naming rule, so any change to it must be made in all handlers together.
Imports System.IO

Public Class fHigh

    ' <summary>
    ' pokazivanje zumiranih slika
    ' </summary>
    Public Sub ShowPic(ByVal sImage As String)
        ' Any runtime error in the steps below jumps to L0, which restores the cursor and reports
        ' the error text instead of crashing the form.
        On Error GoTo L0

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim f As New fPregled
        ' Show(Me) makes fHigh the owner of the viewer, so the viewer stays above it. Show returns
        ' at once, so several viewers can be open at the same time.
        f.Show(Me)

        ' Setting ImageLocation makes the PictureBox load the file from that path. It is set after
        ' Show, so the window is already visible when loading starts.
        f.imgMain.ImageLocation = sImage
        ' Label1 on fPregled is hidden whenever an image is shown through this path.
        f.Label1.Visible = False

        Windows.Forms.Cursor.Current = Cursors.Default
        Exit Sub
' Error path: the cursor must be reset here too, or it would stay as the wait cursor after a
' failed open.
L0:
        Windows.Forms.Cursor.Current = Cursors.Default
        MsgBox(Err.Description, vbExclamation)
    End Sub

    ''' <summary>
    ''' Fills both tables from My.Settings when the form opens. The name labels take the plain keys
    ''' and the score labels take the keys ending in "rez". Row N of each table reads key index N.
    ''' </summary>
    Private Sub fHigh_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' If any setting read fails, control goes to L0, which reports the error and closes the
        ' form rather than leaving it partly filled.
        On Error GoTo L0

        ' The indexer returns Object, and it is assigned to Text through VB's implicit conversion,
        ' so a numeric score is shown in its string form.
        lNaj1.Text = My.Settings("Naj1")
        lNaj2.Text = My.Settings("Naj2")
        lNaj3.Text = My.Settings("Naj3")
        lNaj4.Text = My.Settings("Naj4")
        lNaj5.Text = My.Settings("Naj5")
        lNaj6.Text = My.Settings("Naj6")
        lNaj7.Text = My.Settings("Naj7")
        lNaj8.Text = My.Settings("Naj8")
        lNaj9.Text = My.Settings("Naj9")
        lNaj10.Text = My.Settings("Naj10")

        lRez1.Text = My.Settings("Naj1rez")
        lRez2.Text = My.Settings("Naj2rez")
        lRez3.Text = My.Settings("Naj3rez")
        lRez4.Text = My.Settings("Naj4rez")
        lRez5.Text = My.Settings("Naj5rez")
        lRez6.Text = My.Settings("Naj6rez")
        lRez7.Text = My.Settings("Naj7rez")
        lRez8.Text = My.Settings("Naj8rez")
        lRez9.Text = My.Settings("Naj9rez")
        lRez10.Text = My.Settings("Naj10rez")

        '4 player mode
        l4Naj1.Text = My.Settings("Naj4_1")
        ' The second table uses the same layout, but its keys have the form Naj4_N and Naj4_Nrez,
        ' with N from 1 to 10.
        l4Naj2.Text = My.Settings("Naj4_2")
        l4Naj3.Text = My.Settings("Naj4_3")
        l4Naj4.Text = My.Settings("Naj4_4")
        l4Naj5.Text = My.Settings("Naj4_5")
        l4Naj6.Text = My.Settings("Naj4_6")
        l4Naj7.Text = My.Settings("Naj4_7")
        l4Naj8.Text = My.Settings("Naj4_8")
        l4Naj9.Text = My.Settings("Naj4_9")
        l4Naj10.Text = My.Settings("Naj4_10")

        l4Rez1.Text = My.Settings("Naj4_1rez")
        l4Rez2.Text = My.Settings("Naj4_2rez")
        l4Rez3.Text = My.Settings("Naj4_3rez")
        l4Rez4.Text = My.Settings("Naj4_4rez")
        l4Rez5.Text = My.Settings("Naj4_5rez")
        l4Rez6.Text = My.Settings("Naj4_6rez")
        l4Rez7.Text = My.Settings("Naj4_7rez")
        l4Rez8.Text = My.Settings("Naj4_8rez")
        l4Rez9.Text = My.Settings("Naj4_9rez")
        l4Rez10.Text = My.Settings("Naj4_10rez")

        ' Writes the current settings back to storage. This handler only reads values, so nothing
        ' it changed is being saved here.
        My.Settings.Save()

        Exit Sub
' Error path for Load: show the message, then close this form.
L0:
        MsgBox(Err.Description, vbExclamation)
        Me.Close()
    End Sub


    ''' <summary>
    ''' Plays the click sound before closing, the same feedback the other buttons give.
    ''' </summary>
    Private Sub cClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cClose.Click
        sndPlay("click.wav")
        Me.Close()
    End Sub

    ''' <summary>
    ''' Hovering over a button plays the same sound as clicking it. The other buttons repeat this
    ''' pattern below.
    ''' </summary>
    Private Sub cClose_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cClose.MouseEnter
        sndPlay("click.wav")
    End Sub

    ''' <summary>
    ''' Wipes the first table (keys Naj1…Naj10). It asks for confirmation, deletes each row's
    ''' screenshot, resets names and scores, refreshes the labels and saves.
    ''' </summary>
    Private Sub cObrisi12_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cObrisi12.Click

        On Error GoTo L0

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim vm As MsgBoxResult

        sndPlay("click.wav")
        ' Asks "Are you sure? All results will be permanently deleted!" with Yes and No buttons.
        vm = MsgBox("Da li ste sigurni?" & vbCrLf & "Svi rezultati će biti nepovratno obrisani!", vbYesNo)

        ' Any answer other than Yes leaves the method before any file or setting is touched.
        If vm <> MsgBoxResult.Yes Then Exit Sub

        'png brisanje
        Dim ss As String
        ' Rebuilds the screenshot path the same way the lRez click handlers do: the score, then
        ' the ID, then ".png". For example, if Naj1rez is 1500 and Naj1_ID is 42, the path ends in
        ' \screens\150042.png. These deletes must run before the scores are reset below, because
        ' after the reset the score would be 0 and the path would no longer match the file.
        ss = AppPath() & "\screens\" & My.Settings("Naj1rez") & My.Settings("Naj1_ID") & ".png"
        ' Dir returns an empty string when nothing matches, so a row with no screenshot is skipped
        ' instead of raising an error.
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj2rez") & My.Settings("Naj2_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj3rez") & My.Settings("Naj3_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4rez") & My.Settings("Naj4_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj5rez") & My.Settings("Naj5_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj6rez") & My.Settings("Naj6_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj7rez") & My.Settings("Naj7_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj8rez") & My.Settings("Naj8_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj9rez") & My.Settings("Naj9_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj10rez") & My.Settings("Naj10_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ' Resets every row name to "Player".
        My.Settings("Naj1") = "Player"
        My.Settings("Naj2") = "Player"
        My.Settings("Naj3") = "Player"
        My.Settings("Naj4") = "Player"
        My.Settings("Naj5") = "Player"
        My.Settings("Naj6") = "Player"
        My.Settings("Naj7") = "Player"
        My.Settings("Naj8") = "Player"
        My.Settings("Naj9") = "Player"
        My.Settings("Naj10") = "Player"

        ' Resets every score to 0. The "_ID" keys are left unchanged, so a reset row's screenshot
        ' path becomes 0 followed by its old ID.
        My.Settings("Naj1rez") = 0
        My.Settings("Naj2rez") = 0
        My.Settings("Naj3rez") = 0
        My.Settings("Naj4rez") = 0
        My.Settings("Naj5rez") = 0
        My.Settings("Naj6rez") = 0
        My.Settings("Naj7rez") = 0
        My.Settings("Naj8rez") = 0
        My.Settings("Naj9rez") = 0
        My.Settings("Naj10rez") = 0

        ' Reloads the labels from the settings just written, so the display matches what is
        ' stored.
        lNaj1.Text = My.Settings("Naj1")
        lNaj2.Text = My.Settings("Naj2")
        lNaj3.Text = My.Settings("Naj3")
        lNaj4.Text = My.Settings("Naj4")
        lNaj5.Text = My.Settings("Naj5")
        lNaj6.Text = My.Settings("Naj6")
        lNaj7.Text = My.Settings("Naj7")
        lNaj8.Text = My.Settings("Naj8")
        lNaj9.Text = My.Settings("Naj9")
        lNaj10.Text = My.Settings("Naj10")

        lRez1.Text = My.Settings("Naj1rez")
        lRez2.Text = My.Settings("Naj2rez")
        lRez3.Text = My.Settings("Naj3rez")
        lRez4.Text = My.Settings("Naj4rez")
        lRez5.Text = My.Settings("Naj5rez")
        lRez6.Text = My.Settings("Naj6rez")
        lRez7.Text = My.Settings("Naj7rez")
        lRez8.Text = My.Settings("Naj8rez")
        lRez9.Text = My.Settings("Naj9rez")
        lRez10.Text = My.Settings("Naj10rez")

        ' Saves the reset table. If an error occurs before this line, earlier deletions stay done
        ' but the reset values are not saved here.
        My.Settings.Save()

        Windows.Forms.Cursor.Current = Cursors.Default

        Exit Sub
' Error path: the cursor is restored first, then the error is shown as a critical message.
L0:
        Windows.Forms.Cursor.Current = Cursors.Default
        MsgBox(Err.Description, vbCritical)
    End Sub

    Private Sub cObrisi12_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cObrisi12.MouseEnter
        sndPlay("click.wav")
    End Sub

    ''' <summary>
    ''' Does the same work as cObrisi12_Click, but for the second table. Its keys have the form
    ''' Naj4_N, Naj4_Nrez and Naj4_N_ID.
    ''' </summary>
    Private Sub cObrisi4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cObrisi4.Click

        On Error GoTo L0

        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Dim vm As MsgBoxResult

        sndPlay("click.wav")
        vm = MsgBox("Da li ste sigurni?" & vbCrLf & "Svi rezultati će biti nepovratno obrisani!", vbYesNo)

        ' As in the first wipe handler, only an explicit Yes goes on to delete anything.
        If vm <> MsgBoxResult.Yes Then Exit Sub

        'png brisanje

        Dim ss As String
        ' Same naming rule as before: the score, then the ID, then ".png". The files are deleted
        ' while the old scores are still stored, so the paths still match.
        ss = AppPath() & "\screens\" & My.Settings("Naj4_1rez") & My.Settings("Naj4_1_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_2rez") & My.Settings("Naj4_2_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_3rez") & My.Settings("Naj4_3_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_4rez") & My.Settings("Naj4_4_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_5rez") & My.Settings("Naj4_5_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_6rez") & My.Settings("Naj4_6_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_7rez") & My.Settings("Naj4_7_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_8rez") & My.Settings("Naj4_8_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_9rez") & My.Settings("Naj4_9_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        ss = AppPath() & "\screens\" & My.Settings("Naj4_10rez") & My.Settings("Naj4_10_ID") & ".png"
        If Dir(ss) <> "" Then
            System.IO.File.Delete(ss)
        End If

        '4 igraca
        My.Settings("Naj4_1") = "Player"
        ' Resets each name in the second table to "Player". The Naj4_1 line just above starts this
        ' block.
        My.Settings("Naj4_2") = "Player"
        My.Settings("Naj4_3") = "Player"
        My.Settings("Naj4_4") = "Player"
        My.Settings("Naj4_5") = "Player"
        My.Settings("Naj4_6") = "Player"
        My.Settings("Naj4_7") = "Player"
        My.Settings("Naj4_8") = "Player"
        My.Settings("Naj4_9") = "Player"
        My.Settings("Naj4_10") = "Player"

        ' Scores go back to 0. The Naj4_N_ID keys keep their values, as in the first table.
        My.Settings("Naj4_1rez") = 0
        My.Settings("Naj4_2rez") = 0
        My.Settings("Naj4_3rez") = 0
        My.Settings("Naj4_4rez") = 0
        My.Settings("Naj4_5rez") = 0
        My.Settings("Naj4_6rez") = 0
        My.Settings("Naj4_7rez") = 0
        My.Settings("Naj4_8rez") = 0
        My.Settings("Naj4_9rez") = 0
        My.Settings("Naj4_10rez") = 0

        ' Refreshes the second table's labels from the reset settings.
        l4Naj1.Text = My.Settings("Naj4_1")
        l4Naj2.Text = My.Settings("Naj4_2")
        l4Naj3.Text = My.Settings("Naj4_3")
        l4Naj4.Text = My.Settings("Naj4_4")
        l4Naj5.Text = My.Settings("Naj4_5")
        l4Naj6.Text = My.Settings("Naj4_6")
        l4Naj7.Text = My.Settings("Naj4_7")
        l4Naj8.Text = My.Settings("Naj4_8")
        l4Naj9.Text = My.Settings("Naj4_9")
        l4Naj10.Text = My.Settings("Naj4_10")

        l4Rez1.Text = My.Settings("Naj4_1rez")
        l4Rez2.Text = My.Settings("Naj4_2rez")
        l4Rez3.Text = My.Settings("Naj4_3rez")
        l4Rez4.Text = My.Settings("Naj4_4rez")
        l4Rez5.Text = My.Settings("Naj4_5rez")
        l4Rez6.Text = My.Settings("Naj4_6rez")
        l4Rez7.Text = My.Settings("Naj4_7rez")
        l4Rez8.Text = My.Settings("Naj4_8rez")
        l4Rez9.Text = My.Settings("Naj4_9rez")
        l4Rez10.Text = My.Settings("Naj4_10rez")

        ' Saves the reset second table.
        My.Settings.Save()

        Windows.Forms.Cursor.Current = Cursors.Default

        Exit Sub
' Error path for the second table: here the message is shown before the cursor is restored.
L0:
        MsgBox(Err.Description, vbCritical)
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    Private Sub cObrisi4_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cObrisi4.MouseEnter
        sndPlay("click.wav")
    End Sub

    ''' <summary>
    ''' Clicking a score label in the first table opens the screenshot stored for that row. The
    ''' other lRez handlers differ only in the key index.
    ''' </summary>
    Private Sub lRez1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez1.Click
        On Error GoTo L0

        Dim spic As String

        ' Builds the path with the same rule the wipe handlers use for deleting, so a row whose
        ' file was deleted falls into the "not found" branch below.
        spic = AppPath() & "\screens\" & My.Settings("Naj1rez") & My.Settings("Naj1_ID") & ".png"
        ' If no file exists, the user sees "Image not found." and ShowPic is never called.
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The path is known to exist at this point, so ShowPic only needs to open the viewer.
        Me.ShowPic(spic)
        Exit Sub

' Any error from building the path or from ShowPic is reported here. ShowPic has its own handler,
' so most viewer errors are reported there instead.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Does the same work as lRez1_Click, but for row 1 of the second table, with keys Naj4_1rez
    ''' and Naj4_1_ID.
    ''' </summary>
    Private Sub l4Rez1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez1.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_1rez") & My.Settings("Naj4_1_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Row 2 of the first table uses keys Naj2rez and Naj2_ID. The lRez handlers that follow repeat
    ''' this pattern for rows 3 to 10.
    ''' </summary>
    Private Sub lRez2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez2.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj2rez") & My.Settings("Naj2_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez3.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj3rez") & My.Settings("Naj3_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez4.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4rez") & My.Settings("Naj4_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez5.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj5rez") & My.Settings("Naj5_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez6.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj6rez") & My.Settings("Naj6_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez7.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj7rez") & My.Settings("Naj7_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez8.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj8rez") & My.Settings("Naj8_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez9.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj9rez") & My.Settings("Naj9_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub lRez10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lRez10.Click
        On Error GoTo L0

        Dim spic As String

        ' Row 10: for example, a score of 800 with ID 5 looks for \screens\8005.png.
        spic = AppPath() & "\screens\" & My.Settings("Naj10rez") & My.Settings("Naj10_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Handlers for rows 2 to 10 of the second table repeat l4Rez1_Click, each with its own Naj4_N
    ''' keys.
    ''' </summary>
    Private Sub l4Rez2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez2.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_2rez") & My.Settings("Naj4_2_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez3.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_3rez") & My.Settings("Naj4_3_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez4.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_4rez") & My.Settings("Naj4_4_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez5.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_5rez") & My.Settings("Naj4_5_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez6.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_6rez") & My.Settings("Naj4_6_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez7.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_7rez") & My.Settings("Naj4_7_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez8.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_8rez") & My.Settings("Naj4_8_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    Private Sub l4Rez9_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez9.Click
        On Error GoTo L0

        Dim spic As String

        spic = AppPath() & "\screens\" & My.Settings("Naj4_9rez") & My.Settings("Naj4_9_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' The last row of the second table reads keys Naj4_10rez and Naj4_10_ID.
    ''' </summary>
    Private Sub l4Rez10_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles l4Rez10.Click
        On Error GoTo L0

        Dim spic As String

        ' The path is built exactly as in cObrisi4_Click, so a file that handler deleted is
        ' reported as not found here.
        spic = AppPath() & "\screens\" & My.Settings("Naj4_10rez") & My.Settings("Naj4_10_ID") & ".png"
        If Dir(spic) = "" Then
            MsgBox("Slika nije pronađena.", MsgBoxStyle.Information)
            Exit Sub
        End If

        Me.ShowPic(spic)
        Exit Sub

L0:
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
    End Sub

End Class
