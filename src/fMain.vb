''' <summary>
''' Main menu form that starts a one-, two- or four-player game form after asking for player names,
''' and can exit the whole application. On load it makes sure a screens folder exists beside the
''' executable and registers the .x1y, .x2y and .x4y extensions to open with this executable. It
''' then reads the command line once per run and loads a saved game into the game form that matches
''' the file's extension. Player names are kept in My.Settings and saved before the menu closes. The
''' shared flag bArgumentiProcitani stops a later menu instance from loading the same file again.
''' </summary>
Public Class fMain

    ''' <summary>
    ''' Set by the first main menu of a run. The command line is read only then, so a later main
    ''' menu (from "Glavni meni") does not open the same file again and close itself.
    ''' </summary>
    Private Shared bArgumentiProcitani As Boolean

    Private Sub cIzlaz_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cIzlaz.Click
        Call sndPlay("click.wav")
        Me.Close()
        ' Application.Exit ends the program even if other forms are still open.
        Application.Exit()
    End Sub

    Private Sub c1igrac_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c1igrac.Click

        ' Any error goes to errorHandler, which restores the cursor and shows the error text.
        On Error GoTo errorHandler
        
        Cursor.Current = Cursors.WaitCursor

        Call sndPlay("click.wav")

        Dim sIme As String

        sIme = My.Settings.Player1
        ' Only the one-player path puts in the default "Player" when no name is stored; the two-
        ' and four-player prompts start from whatever is stored.
        If sIme = "" Then sIme = "Player"

        Dim Player1 As String
        Player1 = InputBox("Unesite ime igrača", "WeldeRio Yamb", sIme)
        ' InputBox returns an empty string on Cancel too, so cancelling or clearing the name
        ' starts no game and leaves the menu open.
        If Player1 = "" Then Exit Sub
        My.Settings.Player1 = Player1

        Dim f As New fYamb1
        f.Show()

        ' The name is saved here, before the menu closes, and SaveMySettingsOnExit saves it again
        ' at shutdown.
        My.Settings.Save()
        Me.Close()

        Cursor.Current = Cursors.Default

        Exit Sub

errorHandler:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    Private Sub c2igraca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c2igraca.Click

        On Error GoTo errorHandler

        Cursor.Current = Cursors.WaitCursor

        Call sndPlay("click.wav")

        Dim sIme As String

        sIme = My.Settings.Player1
        Dim Player1 As String
        Player1 = InputBox("Unesite ime prvog igrača", "WeldeRio Yamb", sIme)
        If Player1 = "" Then Exit Sub
        My.Settings.Player1 = Player1

        sIme = My.Settings.Player2
        Dim Player2 As String
        Player2 = InputBox("Unesite ime drugog igrača", "WeldeRio Yamb", sIme)
        If Player2 = "" Then Exit Sub
        My.Settings.Player2 = Player2

        Dim f As New fYamb2
        f.Show()

        My.Settings.Save()
        Me.Close()

        Cursor.Current = Cursors.Default

        Exit Sub

errorHandler:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    Private Sub c1igrac_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c1igrac.MouseEnter
        Call sndPlay("click.wav")
    End Sub

    Private Sub c2igraca_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c2igraca.MouseEnter
        Call sndPlay("click.wav")
    End Sub

    Private Sub cIzlaz_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cIzlaz.MouseEnter
        Call sndPlay("click.wav")
    End Sub

    Private Sub c4igraca_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles c4igraca.Click

        On Error GoTo errorHandler

        Cursor.Current = Cursors.WaitCursor

        Call sndPlay("click.wav")

        Dim sIme As String

        sIme = My.Settings.Player1
        Dim Player1 As String
        ' In the four-player game each prompt takes two players' names in one answer, stored as
        ' Player1 and as Player2.
        Player1 = InputBox("Unesite imena prvog i drugog igrača", "WeldeRio Yamb", sIme)
        If Player1 = "" Then Exit Sub
        My.Settings.Player1 = Player1

        sIme = My.Settings.Player2
        Dim Player2 As String
        Player2 = InputBox("Unesite imena trećeg i četvrtog igrača", "WeldeRio Yamb", sIme)
        If Player2 = "" Then Exit Sub
        My.Settings.Player2 = Player2

        Dim f As New fYamb4
        f.Show()

        My.Settings.Save()
        Me.Close()

        Cursor.Current = Cursors.Default

        Exit Sub

errorHandler:
        Cursor.Current = Cursors.Default
        MsgBox(Err.Description, MsgBoxStyle.Critical)

    End Sub

    Private Sub c4igraca_MouseEnter(ByVal sender As Object, ByVal e As System.EventArgs) Handles c4igraca.MouseEnter
        Call sndPlay("click.wav")
    End Sub

    Sub fMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        ' Settings changed anywhere in the program are also saved when the application exits.
        My.Application.SaveMySettingsOnExit = True

        Cursor.Current = Cursors.WaitCursor

        'provera da li postoji direktorijum screens nuzan za snimanje jpg rezultata 
        On Error Resume Next
        ' On Error Resume Next lets the load go on if creating the folder or registering an
        ' extension fails.
        If Dir(AppPath() & "\screens", vbNormal) = "" Then MkDir(AppPath() & "\screens")

        'na greski snimi x1y aktivaciju windowsa
        With New IxriDor.Org.Mentalis.Utilities.FileAssociation()
            ' The three registration blocks are the same except for the extension; each maps to
            ' this executable with its first icon.
            .Extension = ".x1y"
            .ContentType = "application/IxriDor"
            .IconPath = AppPath() & "\WeldeRio Yamb.exe"
            .IconIndex = 0
            .FullName = "WeldeRio Yamb Igra"
            .ProperName = "WeldeRio Yamb Igra"
            ' Windows replaces %1 with the opened file's path, and the quotes keep paths with
            ' spaces as one argument.
            .AddCommand("open", "" & Chr(34) & AppPath() & "\WeldeRio Yamb.exe" & Chr(34) & " " & Chr(34) & "%1" & Chr(34))
            .Create()
        End With
        'snimi x2y aktivaciju windowsa
        With New IxriDor.Org.Mentalis.Utilities.FileAssociation()
            .Extension = ".x2y"
            .ContentType = "application/IxriDor"
            .IconPath = AppPath() & "\WeldeRio Yamb.exe"
            .IconIndex = 0
            .FullName = "WeldeRio Yamb Igra"
            .ProperName = "WeldeRio Yamb Igra"
            .AddCommand("open", "" & Chr(34) & AppPath() & "\WeldeRio Yamb.exe" & Chr(34) & " " & Chr(34) & "%1" & Chr(34))
            .Create()
        End With
        'snimi x4y aktivaciju windowsa
        With New IxriDor.Org.Mentalis.Utilities.FileAssociation()
            .Extension = ".x4y"
            .ContentType = "application/IxriDor"
            .IconPath = AppPath() & "\WeldeRio Yamb.exe"
            .IconIndex = 0
            .FullName = "WeldeRio Yamb Igra"
            .ProperName = "WeldeRio Yamb Igra"
            .AddCommand("open", "" & Chr(34) & AppPath() & "\WeldeRio Yamb.exe" & Chr(34) & " " & Chr(34) & "%1" & Chr(34))
            .Create()
        End With

        'analzira komandnu liniju
        On Error GoTo errorHandler
        Dim s, s1, s2 As String  'ceo string, string1 do znaka '=', string2 posle znaka '='
        Dim i As Integer
        Dim sEkstenzija As String
        ' The old flag value is copied before the flag is set, so only the first Load in a run
        ' processes arguments.
        Dim bVecProcitani As Boolean = bArgumentiProcitani : bArgumentiProcitani = True
        For Each s In My.Application.CommandLineArgs
            If bVecProcitani Then Exit For
            ' Entries that are the program's own executable path, or its hosting-process path, are
            ' skipped.
            If s = AppPath() & "\WeldeRio Yamb.exe" Then Continue For
            If s = AppPath() & "\WeldeRio Yamb.vshost.exe" Then Continue For

            ' Text after the first '=' goes to s2, and only s1 is treated as the file path.
            i = s.IndexOf("=")
            If i < 0 Then
                s1 = s
                s2 = ""
            Else
                s1 = s.Substring(0, i)
                s2 = s.Substring(i + 1)
            End If

            ' The extension is the last three characters of s1, in lower case, e.g.
            ' "D:\g\partija.X1Y" has length 16, so Mid starts at 14 and gives "x1y". An s1 shorter
            ' than three characters makes Mid raise an error, which errorHandler reports.
            sEkstenzija = LCase(Mid(s1, Len(s1) - 2, 3))
            Select Case sEkstenzija
                Case "x1y"
                    Dim f As New fYamb1
                    f.Show()

                    ' sIniPath is set to the file before the loader is called. After the load, the
                    ' game is marked as loaded, the current move is taken from BrPoteza, and the
                    ' path is kept in sPathIgre.
                    sIniPath = s1
                    LoadGame(f)
                    bUcitanaIgra = True
                    CurBrojPoteza = BrPoteza
                    sPathIgre = sIniPath
                    Me.Close()

                Case "x2y"
                    Dim f As New fYamb2
                    f.Show()

                    sIniPath = s1
                    ' This follows the same steps as the one-player case, using Load2Game.
                    Load2Game(f)
                    bUcitanaIgra = True
                    CurBrojPoteza = BrPoteza
                    sPathIgre = sIniPath
                    Me.Close()

                Case "x4y"
                    Dim f As New fYamb4
                    f.Show()

                    sIniPath = s1
                    ' The four-player case does the same with Load4Game.
                    Load4Game(f)
                    bUcitanaIgra = True
                    CurBrojPoteza = BrPoteza
                    sPathIgre = sIniPath
                    Me.Close()

                Case Else
                    ' An unknown extension is only reported, and the loop goes on to the next
                    ' argument.
                    MsgBox("Fajl " & s1 & " nije mogao biti učitan.", MsgBoxStyle.Exclamation)
            End Select
        Next

        Cursor.Current = Cursors.Default
 
        Exit Sub

errorHandler:
        ' Only errors from the command-line part reach here, since the folder and registration
        ' steps ran under Resume Next.
        MsgBox(Err.Description, MsgBoxStyle.Exclamation)
        Cursor.Current = Cursors.Default

    End Sub

End Class
