' Module-level flags and helper routines that the forms share: a persisted screenshot counter,
' optional sound playback, end-of-game messages, two separate ten-place high-score tables, and
' colouring of a Label from its text. Persistent data lives in My.Settings, except that the
' counter is read first from the shared-file AppSettings store and then copied into My.Settings.
' On a qualifying score, AddtoHigh and AddtoHigh4 take the next counter value, insert the entry,
' and can save imgScreen as a PNG named from the score and that number. Nearly every routine
' catches its own errors with On Error and shows a message box instead of passing the error on.
' sndPlay instead retries once and then gives up without a message.
Option Explicit On
Imports System.Windows.Forms
Imports System.Drawing.Imaging
Imports System.IO
Imports System.Media
Imports System.Windows.Forms.Cursor

Module mMain
    Public RightButton As Boolean = False
    Public Upisano As Boolean = False
    Public Dirigovano As Boolean = False
    Public bVecSeMenja As Boolean = False
    Public bPitaj As Boolean = True
    ''' <summary>
    ''' GameOver, GameOver2 and GameOver4 set this to True. Nothing in this module resets it.
    ''' </summary>
    Public bGameOver As Boolean = False
    Public Najava As Boolean
    Public SlNajava As Boolean
    Public BrPoteza As Integer = 112
    Public kockica1 As String = "i1"
    Public kockica2 As String = "i2"
    Public kockica3 As String = "i3"
    Public kockica4 As String = "i4"
    Public kockica5 As String = "i5"
    Public kockica6 As String = "i6"
    ''' <summary>
    ''' Store backed by the shared configuration file. Only iGetScreenNumber and SetScreenNumber use
    ''' it, to keep the screenshot counter.
    ''' </summary>
    Private cAppSetting As New AppSettings(AppSettings.Config.SharedFile)
    Public sPath As String
    ''' <summary>
    ''' AddtoHigh and AddtoHigh4 delete the file at this path after saving the table, but only when
    ''' bUcitanaIgra is True and the file exists.
    ''' </summary>
    Public sPathIgre As String
    ''' <summary>
    ''' Must be assigned before AddtoHigh or AddtoHigh4 runs with bScreens on. Otherwise Save fails
    ''' and the handler in those routines takes over.
    ''' </summary>
    Public imgScreen As Drawing.Image
    ''' <summary>
    ''' Held only for the length of one sndPlay call. It is cleared right after Play, and
    ''' SoundPlayer.Play plays asynchronously.
    ''' </summary>
    Private sndPing As SoundPlayer


    ''' <summary>
    ''' Root folder for sound files and for the screens subfolder where high-score screenshots are
    ''' written.
    ''' </summary>
    Public Function AppPath() As String
        Dim sAppPath As String
        sAppPath = My.Application.Info.DirectoryPath
        Return sAppPath
    End Function

    ''' <summary>
    ''' Returns the last screenshot number. The shared-file setting "Number" is preferred, and
    ''' My.Settings.sNumberOfScreens is the fallback when that setting is blank. The String value is
    ''' converted to Integer implicitly. If it is not numeric, or either read throws, the handler
    ''' shows the message and the function returns the Integer default of 0. A caller that adds one
    ''' would then get 1.
    ''' </summary>
    Public Function iGetScreenNumber() As Integer
        On Error GoTo L0
        Dim sNumber As String
        sNumber = cAppSetting.GetSetting("Number")
        If sNumber = "" Then
            Return My.Settings.sNumberOfScreens
        Else
            Return sNumber
        End If
' Falling into Exit Function without a Return leaves the result at 0.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
        Exit Function
    End Function

    ''' <summary>
    ''' Writes the counter to both stores, so the two sources iGetScreenNumber reads from agree.
    ''' Callers pass an Integer, which is converted to the String parameter.
    ''' </summary>
    Public Sub SetScreenNumber(ByVal sNumber As String)
        On Error GoTo L0
        cAppSetting.SaveSetting("Number", sNumber)
        My.Settings.sNumberOfScreens = sNumber
        ' Without Save, the My.Settings copy would not outlive the session. The shared-file copy
        ' is written by SaveSetting above.
        My.Settings.Save()
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Plays a WAV file found by name under AppPath(). It does nothing when the bZvuk setting is
    ''' False. The counter i limits retries: the first error resumes at L1 for one more attempt, and
    ''' a second error ends the call silently.
    ''' </summary>
    Public Sub sndPlay(ByVal sndSong As String)
        On Error GoTo L0
        Dim i As Integer = 0
        If My.Settings("bZvuk") = False Then
            Exit Sub
        End If
' Each attempt builds a fresh SoundPlayer, so a retry does not reuse a player left over from a
' failed load.
L1:
        sndPing = Nothing
        sndPing = New SoundPlayer(AppPath() & "\" & sndSong)
        sndPing.Play()
        sndPing = Nothing
        Exit Sub
' i starts at 0 on every call. The first failure makes it 1 and retries, and the second makes it 2
' and exits. Two attempts at most are made per call.
L0:
        i += 1
        If i >= 2 Then
            Exit Sub
        End If
        Resume L1
    End Sub

    ''' <summary>
    ''' Single-player end: shows the end-of-game message and raises bGameOver. The cursor is
    ''' restored on both the normal and the error path, so a failure does not leave the wait cursor
    ''' showing.
    ''' </summary>
    Public Sub GameOver(ByVal iScore As Integer, ByVal sName As String)
        On Error GoTo L0
        Cursor.Current = Cursors.WaitCursor
        MsgBox("Kraj igre!", MsgBoxStyle.Information)
        bGameOver = True
        Cursor.Current = Cursors.Default
        Exit Sub
L0:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Two-player end: the higher score names its player as winner. Equal scores show the tie
    ''' message. For example, 540 against 540 takes the Else branch.
    ''' </summary>
    Public Sub GameOver2(ByVal iScore As Integer, ByVal sName As String, ByVal iScore2 As Integer, ByVal sName2 As String)
        On Error GoTo L0
        Cursor.Current = Cursors.WaitCursor
        ' The comparison is strict in both directions, so only exact equality reaches the tie
        ' branch.
        If iScore > iScore2 Then
            MsgBox("Pobednik je " & sName & "!", MsgBoxStyle.Information)
        ElseIf iScore2 > iScore Then
            MsgBox("Pobednik je " & sName2 & "!", MsgBoxStyle.Information)
        Else
            MsgBox("Nerešeno je!", MsgBoxStyle.Information)
        End If

        bGameOver = True
        Cursor.Current = Cursors.Default
        Exit Sub
L0:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Same decision as GameOver2, but with different message wording. sName and sName2 are shown
    ''' as they are passed in.
    ''' </summary>
    Public Sub GameOver4(ByVal iScore As Integer, ByVal sName As String, ByVal iScore2 As Integer, ByVal sName2 As String)
        On Error GoTo L0
        Cursor.Current = Cursors.WaitCursor
        If iScore > iScore2 Then
            MsgBox("Pobednici su " & sName & "!", MsgBoxStyle.Information)
        ElseIf iScore2 > iScore Then
            MsgBox("Pobednici su " & sName2 & "!", MsgBoxStyle.Information)
        Else
            MsgBox("Nerešeno je!", MsgBoxStyle.Information)
        End If

        bGameOver = True
        Cursor.Current = Cursors.Default
        Exit Sub
L0:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Inserts a score into the ten-place table kept in My.Settings as NajN (name), NajNrez (score)
    ''' and NajN_ID (screenshot number), with N from 1 to 10. Names and scores are copied into
    ''' locals, changed, and written back at the end. ID keys are shifted directly in My.Settings. A
    ''' single Save then persists both.
    ''' </summary>
    Public Sub AddtoHigh(ByVal iScore As Integer, ByVal sName As String)
        On Error GoTo L0
        Dim Naj1 As String = My.Settings("Naj1")
        Dim Naj2 As String = My.Settings("Naj2")
        Dim Naj3 As String = My.Settings("Naj3")
        Dim Naj4 As String = My.Settings("Naj4")
        Dim Naj5 As String = My.Settings("Naj5")
        Dim Naj6 As String = My.Settings("Naj6")
        Dim Naj7 As String = My.Settings("Naj7")
        Dim Naj8 As String = My.Settings("Naj8")
        Dim Naj9 As String = My.Settings("Naj9")
        Dim Naj10 As String = My.Settings("Naj10")
        Dim Naj1rez As Integer = My.Settings("Naj1rez")
        Dim Naj2rez As Integer = My.Settings("Naj2rez")
        Dim Naj3rez As Integer = My.Settings("Naj3rez")
        Dim Naj4rez As Integer = My.Settings("Naj4rez")
        Dim Naj5rez As Integer = My.Settings("Naj5rez")
        Dim Naj6rez As Integer = My.Settings("Naj6rez")
        Dim Naj7rez As Integer = My.Settings("Naj7rez")
        Dim Naj8rez As Integer = My.Settings("Naj8rez")
        Dim Naj9rez As Integer = My.Settings("Naj9rez")
        Dim Naj10rez As Integer = My.Settings("Naj10rez")
        Dim iNumber As Integer
        ' The counter advances on every call, even when the score does not qualify. Screenshot
        ' numbers therefore keep growing across games and are never reused.
        iNumber = iGetScreenNumber() + 1
        SetScreenNumber(iNumber)
        ' The first NajNrez that the score strictly exceeds is its place. Everything from that
        ' place to 9 moves down one, and the old tenth entry drops off. Example with scores 300,
        ' 250, 200, and so on: a score of 260 fails "> 300", passes "> 250", and lands second,
        ' pushing 250 to third. A score equal to an entry goes below it.
        If iScore > Naj1rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = Naj3
            Naj4rez = Naj3rez
            Naj3 = Naj2
            Naj3rez = Naj2rez
            Naj2 = Naj1
            Naj2rez = Naj1rez
            Naj1 = sName
            Naj1rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            ' IDs are shifted from the bottom up, 10←9 first. Each value is copied before its
            ' source key is overwritten. Shifting top-down would copy one ID into every slot.
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = My.Settings("Naj6_ID")
            My.Settings("Naj6_ID") = My.Settings("Naj5_ID")
            My.Settings("Naj5_ID") = My.Settings("Naj4_ID")
            My.Settings("Naj4_ID") = My.Settings("Naj3_ID")
            My.Settings("Naj3_ID") = My.Settings("Naj2_ID")
            My.Settings("Naj2_ID") = My.Settings("Naj1_ID")
            My.Settings("Naj1_ID") = iNumber
            If My.Settings("bScreens") = True Then
                ' The file name is the score followed directly by the counter. Score 320 with
                ' number 15 gives "32015.png" in the screens folder. If the save throws, control
                ' jumps to L0, so the name and score write-back below is skipped for this call.
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj2rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = Naj3
            Naj4rez = Naj3rez
            Naj3 = Naj2
            Naj3rez = Naj2rez
            Naj2 = sName
            Naj2rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = My.Settings("Naj6_ID")
            My.Settings("Naj6_ID") = My.Settings("Naj5_ID")
            My.Settings("Naj5_ID") = My.Settings("Naj4_ID")
            My.Settings("Naj4_ID") = My.Settings("Naj3_ID")
            My.Settings("Naj3_ID") = My.Settings("Naj2_ID")
            My.Settings("Naj2_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj3rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = Naj3
            Naj4rez = Naj3rez
            Naj3 = sName
            Naj3rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = My.Settings("Naj6_ID")
            My.Settings("Naj6_ID") = My.Settings("Naj5_ID")
            My.Settings("Naj5_ID") = My.Settings("Naj4_ID")
            My.Settings("Naj4_ID") = My.Settings("Naj3_ID")
            My.Settings("Naj3_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj4rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = sName
            Naj4rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = My.Settings("Naj6_ID")
            My.Settings("Naj6_ID") = My.Settings("Naj5_ID")
            My.Settings("Naj5_ID") = My.Settings("Naj4_ID")
            My.Settings("Naj4_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj5rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = sName
            Naj5rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = My.Settings("Naj6_ID")
            My.Settings("Naj6_ID") = My.Settings("Naj5_ID")
            My.Settings("Naj5_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj6rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = sName
            Naj6rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = My.Settings("Naj6_ID")
            My.Settings("Naj6_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj7rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = sName
            Naj7rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = My.Settings("Naj7_ID")
            My.Settings("Naj7_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj8rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = sName
            Naj8rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = My.Settings("Naj8_ID")
            My.Settings("Naj8_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj9rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = sName
            Naj9rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj10_ID") = My.Settings("Naj9_ID")
            My.Settings("Naj9_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj10rez Then
            Naj10 = sName
            Naj10rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            Dim sFileNaj10 As String = AppPath() & "\screens\" & My.Settings("Naj10rez") & My.Settings("Naj10_ID") & ".png"
            If Dir(sFileNaj10) <> "" Then File.Delete(sFileNaj10)
            ' A score that exceeds none of the ten entries matches no branch. The table is then
            ' written back unchanged, and no screenshot is taken.
            My.Settings("Naj10_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        End If
        ' Writes every name and score back, including the unchanged ones. One code path therefore
        ' serves every insert position.
        My.Settings("Naj1") = Naj1
        My.Settings("Naj2") = Naj2
        My.Settings("Naj3") = Naj3
        My.Settings("Naj4") = Naj4
        My.Settings("Naj5") = Naj5
        My.Settings("Naj6") = Naj6
        My.Settings("Naj7") = Naj7
        My.Settings("Naj8") = Naj8
        My.Settings("Naj9") = Naj9
        My.Settings("Naj10") = Naj10
        My.Settings("Naj1rez") = Naj1rez
        My.Settings("Naj2rez") = Naj2rez
        My.Settings("Naj3rez") = Naj3rez
        My.Settings("Naj4rez") = Naj4rez
        My.Settings("Naj5rez") = Naj5rez
        My.Settings("Naj6rez") = Naj6rez
        My.Settings("Naj7rez") = Naj7rez
        My.Settings("Naj8rez") = Naj8rez
        My.Settings("Naj9rez") = Naj9rez
        My.Settings("Naj10rez") = Naj10rez
        ' Persists names, scores and the IDs changed above together.
        My.Settings.Save()

        ' VB gives And and AndAlso the same precedence, so this evaluates left to right.
        ' File.Exists is reached only when both earlier tests pass.
        If bUcitanaIgra = True And sPathIgre <> "" AndAlso File.Exists(sPathIgre) Then
            File.Delete(sPathIgre)
        End If
        Exit Sub
' Any failure reports its message and skips the remaining steps. That includes a missing screens
' folder, an unset imgScreen, or a setting that cannot be converted.
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Same insertion as AddtoHigh, but on a separate table whose keys carry the Naj4_ prefix
    ''' (Naj4_N, Naj4_Nrez, Naj4_N_ID). The two tables never affect each other. Both draw from the
    ''' one screenshot counter and the same screens folder.
    ''' </summary>
    Public Sub AddtoHigh4(ByVal iScore As Integer, ByVal sName As String)
        On Error GoTo L0
        Dim Naj1 As String = My.Settings("Naj4_1")
        Dim Naj2 As String = My.Settings("Naj4_2")
        Dim Naj3 As String = My.Settings("Naj4_3")
        Dim Naj4 As String = My.Settings("Naj4_4")
        Dim Naj5 As String = My.Settings("Naj4_5")
        Dim Naj6 As String = My.Settings("Naj4_6")
        Dim Naj7 As String = My.Settings("Naj4_7")
        Dim Naj8 As String = My.Settings("Naj4_8")
        Dim Naj9 As String = My.Settings("Naj4_9")
        Dim Naj10 As String = My.Settings("Naj4_10")
        Dim Naj1rez As Integer = My.Settings("Naj4_1rez")
        Dim Naj2rez As Integer = My.Settings("Naj4_2rez")
        Dim Naj3rez As Integer = My.Settings("Naj4_3rez")
        Dim Naj4rez As Integer = My.Settings("Naj4_4rez")
        Dim Naj5rez As Integer = My.Settings("Naj4_5rez")
        Dim Naj6rez As Integer = My.Settings("Naj4_6rez")
        Dim Naj7rez As Integer = My.Settings("Naj4_7rez")
        Dim Naj8rez As Integer = My.Settings("Naj4_8rez")
        Dim Naj9rez As Integer = My.Settings("Naj4_9rez")
        Dim Naj10rez As Integer = My.Settings("Naj4_10rez")
        Dim iNumber As Integer
        ' Shares the counter with AddtoHigh, so a screenshot number is unique across both tables.
        iNumber = iGetScreenNumber() + 1
        SetScreenNumber(iNumber)
        If iScore > Naj1rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = Naj3
            Naj4rez = Naj3rez
            Naj3 = Naj2
            Naj3rez = Naj2rez
            Naj2 = Naj1
            Naj2rez = Naj1rez
            Naj1 = sName
            Naj1rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = My.Settings("Naj4_6_ID")
            My.Settings("Naj4_6_ID") = My.Settings("Naj4_5_ID")
            My.Settings("Naj4_5_ID") = My.Settings("Naj4_4_ID")
            My.Settings("Naj4_4_ID") = My.Settings("Naj4_3_ID")
            My.Settings("Naj4_3_ID") = My.Settings("Naj4_2_ID")
            My.Settings("Naj4_2_ID") = My.Settings("Naj4_1_ID")
            My.Settings("Naj4_1_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj2rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = Naj3
            Naj4rez = Naj3rez
            Naj3 = Naj2
            Naj3rez = Naj2rez
            Naj2 = sName
            Naj2rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = My.Settings("Naj4_6_ID")
            My.Settings("Naj4_6_ID") = My.Settings("Naj4_5_ID")
            My.Settings("Naj4_5_ID") = My.Settings("Naj4_4_ID")
            My.Settings("Naj4_4_ID") = My.Settings("Naj4_3_ID")
            My.Settings("Naj4_3_ID") = My.Settings("Naj4_2_ID")
            My.Settings("Naj4_2_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj3rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = Naj3
            Naj4rez = Naj3rez
            Naj3 = sName
            Naj3rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = My.Settings("Naj4_6_ID")
            My.Settings("Naj4_6_ID") = My.Settings("Naj4_5_ID")
            My.Settings("Naj4_5_ID") = My.Settings("Naj4_4_ID")
            My.Settings("Naj4_4_ID") = My.Settings("Naj4_3_ID")
            My.Settings("Naj4_3_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj4rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = Naj4
            Naj5rez = Naj4rez
            Naj4 = sName
            Naj4rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = My.Settings("Naj4_6_ID")
            My.Settings("Naj4_6_ID") = My.Settings("Naj4_5_ID")
            My.Settings("Naj4_5_ID") = My.Settings("Naj4_4_ID")
            My.Settings("Naj4_4_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj5rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = Naj5
            Naj6rez = Naj5rez
            Naj5 = sName
            Naj5rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = My.Settings("Naj4_6_ID")
            My.Settings("Naj4_6_ID") = My.Settings("Naj4_5_ID")
            My.Settings("Naj4_5_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj6rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = Naj6
            Naj7rez = Naj6rez
            Naj6 = sName
            Naj6rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = My.Settings("Naj4_6_ID")
            My.Settings("Naj4_6_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj7rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = Naj7
            Naj8rez = Naj7rez
            Naj7 = sName
            Naj7rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = My.Settings("Naj4_7_ID")
            My.Settings("Naj4_7_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj8rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = Naj8
            Naj9rez = Naj8rez
            Naj8 = sName
            Naj8rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = My.Settings("Naj4_8_ID")
            My.Settings("Naj4_8_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj9rez Then
            Naj10 = Naj9
            Naj10rez = Naj9rez
            Naj9 = sName
            Naj9rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            My.Settings("Naj4_10_ID") = My.Settings("Naj4_9_ID")
            My.Settings("Naj4_9_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        ElseIf iScore > Naj10rez Then
            Naj10 = sName
            Naj10rez = iScore
            MsgBox(sName & " - " & iScore & " je jedan od najboljih rezultata!", MsgBoxStyle.Information)
            ' As in AddtoHigh, the old tenth screenshot's name is built before the new ID and
            ' score are stored, so it still refers to the entry being dropped.
            Dim sFileNaj10 As String = AppPath() & "\screens\" & My.Settings("Naj4_10rez") & My.Settings("Naj4_10_ID") & ".png"
            If Dir(sFileNaj10) <> "" Then File.Delete(sFileNaj10)
            My.Settings("Naj4_10_ID") = iNumber
            If My.Settings("bScreens") = True Then
                imgScreen.Save(AppPath() & "\screens\" & iScore & iNumber & ".png")
            End If
        End If
        ' The write-back uses the Naj4_ keys, so the single-player table keys are untouched.
        My.Settings("Naj4_1") = Naj1
        My.Settings("Naj4_2") = Naj2
        My.Settings("Naj4_3") = Naj3
        My.Settings("Naj4_4") = Naj4
        My.Settings("Naj4_5") = Naj5
        My.Settings("Naj4_6") = Naj6
        My.Settings("Naj4_7") = Naj7
        My.Settings("Naj4_8") = Naj8
        My.Settings("Naj4_9") = Naj9
        My.Settings("Naj4_10") = Naj10
        My.Settings("Naj4_1rez") = Naj1rez
        My.Settings("Naj4_2rez") = Naj2rez
        My.Settings("Naj4_3rez") = Naj3rez
        My.Settings("Naj4_4rez") = Naj4rez
        My.Settings("Naj4_5rez") = Naj5rez
        My.Settings("Naj4_6rez") = Naj6rez
        My.Settings("Naj4_7rez") = Naj7rez
        My.Settings("Naj4_8rez") = Naj8rez
        My.Settings("Naj4_9rez") = Naj9rez
        My.Settings("Naj4_10rez") = Naj10rez
        My.Settings.Save()
        ' Same rule as in AddtoHigh: this file is removed only when bUcitanaIgra is True and the
        ' path points to an existing file.
        If bUcitanaIgra = True And sPathIgre <> "" AndAlso File.Exists(sPathIgre) Then
            File.Delete(sPathIgre)
        End If
        Exit Sub
L0:
        MsgBox(Err.Description, MsgBoxStyle.Critical)
    End Sub

    ''' <summary>
    ''' Sets a Label's fore and back colours from its text and the row type in sType, using colours
    ''' stored in settings. Defaults are applied first, then one Select Case branch may override
    ''' them. An sType that no Case names keeps those defaults.
    ''' </summary>
    Public Sub SetColor(ByVal objLabel As Label, ByVal sType As String)
        On Error GoTo L0
        ' With the bBoje setting off, the label's current colours are left exactly as they are.
        If My.Settings("bBoje") = False Then Exit Sub

        ' Converts each setting to Color. A missing key or a value that cannot be converted
        ' throws, and control jumps to L0.
        Dim NonSelected As Color = My.Settings("colorYamb")
        Dim ResultColor As Color = My.Settings("colorMaxResult")
        Dim ZeroColor As Color = My.Settings("colorZero")
        Dim ClrMaxMin As Color = My.Settings("clrMaxMin")

        ' Defaults reset on every call: yellow text on a transparent background. Earlier
        ' highlighting does not carry over when the text changes.
        objLabel.ForeColor = Color.Yellow
        objLabel.BackColor = Color.Transparent
        ' "N" and "D" turn the text red. A Case below can still override this if it matches on the
        ' same text, but none of them tests for these two values.
        If objLabel.Text = "N" Or objLabel.Text = "D" Then
            objLabel.ForeColor = Color.Red
        End If
        Select Case sType
            ' For types "1" through "6", the highlighted value is five times the type number. For
            ' example, sType "3" with text "15" gives NonSelected text on black, and "0" gives
            ' ZeroColor text on the default background.
            Case "1"
                If objLabel.Text = "5" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "2"
                If objLabel.Text = "10" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "3"
                If objLabel.Text = "15" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "4"
                If objLabel.Text = "20" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "5"
                If objLabel.Text = "25" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "6"
                If objLabel.Text = "30" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            ' Max and Min always switch to ClrMaxMin first. Only the exact values 30 and 5 replace
            ' that with NonSelected on black.
            Case "Max"
                objLabel.ForeColor = ClrMaxMin
                If objLabel.Text = "30" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
            Case "Min"
                objLabel.ForeColor = ClrMaxMin
                If objLabel.Text = "5" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
            ' These five types highlight one exact value with ResultColor, text only, leaving the
            ' background transparent. "0" uses ZeroColor. Any other text keeps the yellow default.
            Case "2para"
                If objLabel.Text = "42" Then
                    objLabel.ForeColor = ResultColor
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "Triling"
                If objLabel.Text = "48" Then
                    objLabel.ForeColor = ResultColor
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "Kenta"
                If objLabel.Text = "60" Then
                    objLabel.ForeColor = ResultColor
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "Ful"
                If objLabel.Text = "88" Then
                    objLabel.ForeColor = ResultColor
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            Case "Kare"
                If objLabel.Text = "94" Then
                    objLabel.ForeColor = ResultColor
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
            ' Any text other than "0" gets NonSelected on black, including empty text. The next
            ' test then sets the background back to transparent for empty text, but the foreground
            ' stays NonSelected.
            Case "Yamb"
                If objLabel.Text <> "0" Then
                    objLabel.ForeColor = NonSelected
                    objLabel.BackColor = Color.Black
                End If
                If objLabel.Text = "" Then
                    objLabel.BackColor = Color.Transparent
                End If
                If objLabel.Text = "0" Then
                    objLabel.ForeColor = ZeroColor
                End If
        End Select

        Exit Sub
' Reports the conversion or assignment error and leaves the label with whatever colours were set
' before the failure.
L0:
        MsgBox("Greška pri biranju boje!" & vbCrLf & Err.Description, MsgBoxStyle.Critical)
    End Sub
End Module
