Imports System.Collections.ObjectModel
Imports System.Drawing
Imports System.IO
Imports System.Linq
Imports System.Reflection

''' <summary>
''' The shared parts' jobs: settings across a restart, the help pages, scoring, the high score
''' tables and their screenshots, the command-line open, the main menu, the options and the custom
''' dice.
''' </summary>
Public Class SharedPartsTests
    Inherits FormTests
    ''' <summary>
    ''' Public and non-public instance members are both searched, so handlers and designer controls
    ''' can be reached by name whatever their access.
    ''' </summary>
    Private Const Skriveno As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' Invokes a handler directly, with the form as sender and EventArgs.Empty, as a click would. A
    ''' name with no matching method fails with a null reference instead of silently doing nothing.
    ''' </summary>
    Private Shared Sub Klik(ByVal f As Object, ByVal handler As String)
        f.GetType().GetMethod(handler, Skriveno).Invoke(f, New Object() {f, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Reads a control from the form's property of that name. Designer controls are reached this
    ''' way, not through Controls, because they may sit inside panels.
    ''' </summary>
    Private Shared Function Kontrola(ByVal f As Object, ByVal name As String) As Control
        Return CType(f.GetType().GetProperty(name, Skriveno).GetValue(f), Control)
    End Function

    ''' <summary>
    ''' Writes a blank PNG, sirina pixels wide and 20 high, under the program's screens folder and
    ''' returns its path. The folder is created when missing. The width lets a test later tell which
    ''' file was loaded.
    ''' </summary>
    Private Shared Function Slika(ByVal ime As String, ByVal sirina As Integer) As String
        Dim putanja As String = Path.Combine(IxriDor.mMain.AppPath(), "screens", ime)
        Directory.CreateDirectory(Path.GetDirectoryName(putanja))
        Using b As New Bitmap(sirina, 20)
            b.Save(putanja, Imaging.ImageFormat.Png)
        End Using
        Return putanja
    End Function

    <Fact>
    Public Sub SettingsKeepDefaultsAndChangesAcrossSaveAndFreshLoad()
        ' This host's user settings file is found by a marker and removed, so every setting
        ' starts at its default, as on a first start.
        Dim marker As String = Guid.NewGuid().ToString()
        ' Saving a fresh GUID in sURL puts a string found in no other file into this host's
        ' user.config. The search below can then pick out that file among all the user.config
        ' files on the machine.
        Dim s As New IxriDor.My.MySettings With {.sURL = marker}
        s.Save()
        ' First throws if no user.config under the local application data folder holds the marker,
        ' so a settings file stored somewhere else fails the test here.
        File.Delete(Directory.GetFiles(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "user.config", SearchOption.AllDirectories).First(Function(f) File.ReadAllText(f).Contains(marker)))
        ' After the file is gone, only kockice is changed and saved. A third instance then loads
        ' from disk, so every other value it shows must be a default.
        s = New IxriDor.My.MySettings With {.kockice = "3"}
        s.Save()
        Dim again As New IxriDor.My.MySettings
        Assert.Equal("3", again.kockice)
        Assert.Equal("Player", again.Player1)
        Assert.Equal("0", again.sNumberOfScreens)
        Assert.Equal(Color.Crimson, again.colorYamb)
        Assert.True(again.bZvuk)
    End Sub

    <Theory>
    <InlineData("cOIgri_Click", "pOIgri", "Label4", "dve ekipe")>
    <InlineData("cPravila_Click", "pPravila", "Label7", "najav")>
    <InlineData("cBodovanje_Click", "pBodovanje", "Label10", "Triling")>
    Public Sub HelpPageShowsItsText(ByVal handler As String, ByVal panel As String, ByVal label As String, ByVal word As String)
        IxriDor.My.Settings.bZvuk = False
        Dim f As New IxriDor.fPomoc
        f.Show()
        ' Each help button must show its own panel. The expected word checks that the panel's
        ' label carries that page's text, not just any text.
        Klik(f, handler)
        Assert.True(Kontrola(f, panel).Visible)
        Assert.Contains(word, Kontrola(f, label).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub ScoreTrilingScoresAnyThreeEqualDice()
        ' Worked example: 1,2,3,3,3 holds three 3s, so the score is 30 + 3 × 3 = 39.
        Assert.Equal(39, IxriDor.mDetermine1.ScoreTriling("1", "2", "3", "3", "3"))
        Dim faces() As String = {"1", "2", "3", "4", "5", "6"}
        ' All 6^5 = 7776 throws are checked. With five dice at most one face can appear three or
        ' more times, so the expected score is 30 + 3 × that face, or 0 if there is none. Four of
        ' a kind counts too: 4,4,4,4,2 gives 42.
        For Each a In faces : For Each b In faces : For Each c In faces : For Each d In faces : For Each e In faces
                            Dim throwDice() As String = {a, b, c, d, e}
                            Dim triple As String = faces.FirstOrDefault(Function(v) throwDice.Count(Function(x) x = v) >= 3)
                            Assert.Equal(If(triple Is Nothing, 0, 30 + 3 * CInt(triple)), IxriDor.mDetermine1.ScoreTriling(a, b, c, d, e))
                        Next : Next : Next : Next : Next
    End Sub

    <Theory>
    <InlineData("cObrisi12_Click", "Naj1", "lRez1", "Yes")>
    <InlineData("cObrisi4_Click", "Naj4_1", "l4Rez1", "Yes")>
    <InlineData("cObrisi12_Click", "Naj1", "lRez1", "No")>
    Public Sub ObrisiClearsTableAndItsScreenshots(ByVal handler As String, ByVal key As String, ByVal scoreLabel As String, ByVal answer As String)
        IxriDor.My.Settings.bZvuk = False
        ' The settings keys are built from the table key plus "rez" and "_ID". Score 250 and ID 17
        ' give the screenshot name "25017.png", the score followed by the ID.
        IxriDor.My.Settings(key & "rez") = 250
        IxriDor.My.Settings(key & "_ID") = 17
        Dim shot As String = Slika("25017.png", 10)
        Dim f As New IxriDor.fHigh
        f.Show()
        ' The one reply answers the confirmation box. With "Yes" the table is cleared and the
        ' screenshot deleted; with "No" both the score and the file remain, as the next two checks
        ' expect.
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Klik(f, handler), answer)
        Assert.Equal("Da li ste sigurni?" & vbCrLf & "Svi rezultati će biti nepovratno obrisani!", shown.Single())
        Assert.Equal(answer = "No", File.Exists(shot))
        Assert.Equal(If(answer = "No", "250", "0"), Kontrola(f, scoreLabel).Text)
        f.Close()
    End Sub

    <Fact>
    Public Sub HighScoresShowBothTables()
        ' The names and scores are written before fHigh is created, so the form shows them as soon
        ' as it loads.
        IxriDor.My.Settings.Naj3 = "Ana" : IxriDor.My.Settings.Naj3rez = 321
        IxriDor.My.Settings.Naj4_2 = "Iva i Uroš" : IxriDor.My.Settings.Naj4_2rez = 654
        Dim f As New IxriDor.fHigh
        f.Show()
        Assert.Equal({"Ana", "321", "Iva i Uroš", "654"}, {f.lNaj3.Text, f.lRez3.Text, f.l4Naj2.Text, f.l4Rez2.Text})
        f.Close()
    End Sub

    <Theory>
    <InlineData(True)>
    <InlineData(False)>
    Public Sub ScoreClickShowsItsScreenshot(ByVal shotExists As Boolean)
        IxriDor.My.Settings.bZvuk = False
        IxriDor.My.Settings.Naj2rez = 300 : IxriDor.My.Settings.Naj2_ID = 5
        ' Score 300 and ID 5 give "3005.png". When shotExists is False the file is deleted at
        ' once, so the click must take its not-found path and open no viewer.
        Dim shot As String = Slika("3005.png", 30)
        If Not shotExists Then File.Delete(shot)
        Dim f As New IxriDor.fHigh
        f.Show()
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Klik(f, "lRez2_Click"))
        ' SingleOrDefault gives Nothing when no viewer was opened, which the missing-file case
        ' expects.
        Dim viewer As IxriDor.fPregled = Application.OpenForms.OfType(Of IxriDor.fPregled)().SingleOrDefault()
        If shotExists Then
            Assert.Empty(shown)
            ' Both paths are compared with forward slashes turned into backslashes, so the check
            ' holds whichever separator the host uses.
            Assert.Equal(shot.Replace("/", "\"), viewer.imgMain.ImageLocation.Replace("/", "\"))
            Assert.False(viewer.Label1.Visible)
            viewer.Close()
        Else
            Assert.Equal({"Slika nije pronađena."}, shown)
            Assert.Null(viewer)
        End If
        f.Close()
    End Sub

    <Theory>
    <InlineData(".x1y")>
    <InlineData(".X1Y")>
    Public Sub CommandLineOpenSetsGamePathAndMainMenuStaysReachable(ByVal extension As String)
        IxriDor.My.Settings.bZvuk = False
        ' A GUID makes the file name unique per run. The two rows differ only in the case of the
        ' extension, and both must open the one-player board.
        Dim igra As String = Path.Combine(Path.GetTempPath(), "komandna" & Guid.NewGuid().ToString("N") & extension)
        File.WriteAllText(igra, "")
        ' The static flag is reset so this new fMain treats the command line as not yet read.
        GetType(IxriDor.fMain).GetField("bArgumentiProcitani", BindingFlags.Static Or BindingFlags.NonPublic).SetValue(Nothing, False)
        ' Gives the running application a command line holding only the game file's path, as if
        ' the program had been started with it.
        GetType(Microsoft.VisualBasic.ApplicationServices.ConsoleApplicationBase).GetProperty("InternalCommandLine", Skriveno).SetValue(IxriDor.My.MyProject.Application, New ReadOnlyCollection(Of String)({igra}))
        IxriDor.mMain.sPathIgre = ""
        Dim menu As New IxriDor.fMain
        ' Showing the menu with that command line must open a one-player board, store the path in
        ' sPathIgre and leave the menu hidden.
        Dialogs.Answer(Sub() menu.Show())
        Dim game As IxriDor.fYamb1 = Application.OpenForms.OfType(Of IxriDor.fYamb1)().Single()
        Assert.Equal(igra, IxriDor.mMain.sPathIgre)
        Assert.False(menu.Visible)
        ' Mono keeps a form closed in its own Load in OpenForms; it is taken out so later tests
        ' that look through OpenForms do not find it.
        Application.OpenForms.GetType().GetMethod("Remove", Skriveno).Invoke(Application.OpenForms, New Object() {menu})
        ' "Glavni meni" in the opened game makes a new main menu, which must stay open.
        Dialogs.Answer(Sub() Klik(game, "GlavniMeniToolStripMenuItem_Click"), "Yes")
        Assert.Empty(Application.OpenForms.OfType(Of IxriDor.fYamb1)())
        ' The first menu is excluded by reference, so this finds the menu that the board's command
        ' made.
        Dim again As IxriDor.fMain = Application.OpenForms.OfType(Of IxriDor.fMain)().Single(Function(m) m IsNot menu)
        Assert.True(again.Visible)
        again.Close()
        File.Delete(igra)
    End Sub

    <Theory>
    <InlineData("c1igrac_Click", GetType(IxriDor.fYamb1), "Marko", Nothing)>
    <InlineData("c2igraca_Click", GetType(IxriDor.fYamb2), "Marko", "Ana")>
    <InlineData("c4igraca_Click", GetType(IxriDor.fYamb4), "Marko i Ana", "Iva i Uroš")>
    <InlineData("c1igrac_Click", Nothing, Nothing, Nothing)>
    <InlineData("c2igraca_Click", Nothing, "Marko", Nothing)>
    Public Sub MainMenuButtonsAskNamesAndOpenTheirGame(ByVal handler As String, ByVal game As Type, ByVal name1 As String, ByVal name2 As String)
        ' One reply is given for each name box and Nothing cancels a box. In the last two rows the
        ' only box, or the second box, is cancelled, so no board opens and the menu must stay
        ' visible.
        IxriDor.My.Settings.bZvuk = False
        Dim menu As New IxriDor.fMain
        Dialogs.Answer(Sub() menu.Show())
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Klik(menu, handler), name1, name2)
        ' Any board is found by its type name starting with "fYamb", whichever of the three
        ' opened.
        Dim opened As Form = Application.OpenForms.Cast(Of Form)().SingleOrDefault(Function(f) f.GetType().Name.StartsWith("fYamb"))
        Assert.Equal(game, opened?.GetType())
        Assert.Equal(game Is Nothing, menu.Visible)
        If game IsNot Nothing Then
            ' The one-player button asks for one name and the others ask for two, so the number of
            ' dialogs shown follows whether name2 is given.
            Assert.Equal(If(name2 Is Nothing, 1, 2), shown.Count)
            Assert.Equal(name1, IxriDor.My.Settings.Player1)
            ' bPitaj is turned off so closing the board does not raise the exit question.
            IxriDor.mMain.bPitaj = False
            opened.Close()
        Else
            menu.Close()
        End If
    End Sub

    <Fact>
    Public Sub IzlazEndsTheProgram()
        ' The first tick presses Izlaz; a second tick only comes if the program is still running,
        ' and then closes the menu so the run ends.
        Dim ticks As Integer = 0
        ' The 300 ms timer fires inside Application.Run, on the same thread as the menu.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               ticks += 1
                               Dim menu As IxriDor.fMain = Application.OpenForms.OfType(Of IxriDor.fMain)().Single()
                               ' The first tick presses Izlaz; any later tick closes the menu so
                               ' Run returns.
                               If ticks = 1 Then Klik(menu, "cIzlaz_Click") Else menu.Close()
                           End Sub
        t.Start()
        ' Run blocks until the program's main form closes, and Dialogs.Answer answers any dialog
        ' meanwhile. ticks staying at 1 shows that Izlaz alone ended the run.
        Dialogs.Answer(Sub() IxriDor.My.MyProject.Application.Run(New String() {}))
        t.Stop()
        Assert.Equal(1, ticks)
    End Sub

    <Fact>
    Public Sub GameOver4NamesTheWinningPair()
        ' 300 beats 200, so the message must name the first pair.
        Dim shown As List(Of String) = Dialogs.Answer(Sub() IxriDor.mMain.GameOver4(300, "Marko i Ana", 200, "Iva i Uroš"))
        Assert.Equal({"Pobednici su Marko i Ana!"}, shown)
    End Sub

    <Fact>
    Public Sub OptionsAreSavedAndReadBackByTheGames()
        IxriDor.My.Settings.bZvuk = False
        Dim o As New IxriDor.fOpcije
        o.Show()
        o.chkPotezi.Checked = False
        o.chkBoje.Checked = True
        o.opt3.Checked = True
        o.bojaYamb.BackColor = Color.Blue
        ' Default is pressed after the changes. The expected values show that it puts the Yamb
        ' colour back to Crimson, while the dice choice and the move-counter box keep what was set
        ' before Prihvati saves.
        Klik(o, "cDefault_Click")
        Klik(o, "cPrihvati_Click")
        Assert.Equal({"3", "False", "Crimson"}, {IxriDor.My.Settings.kockice, CStr(IxriDor.My.Settings.bPotezi), IxriDor.My.Settings.colorYamb.Name})
        Dim again As New IxriDor.fOpcije
        again.Show()
        Assert.True(again.opt3.Checked)
        Assert.False(again.chkPotezi.Checked)
        Assert.Equal(Color.Crimson, again.bojaYamb.BackColor)
        again.Close()
        ' kockica1 is given a value the board must overwrite. With kockice "3" saved, a new board
        ' sets it to "t1" while it loads.
        IxriDor.mMain.kockica1 = "i1"
        Dim g As New IxriDor.fYamb1
        Dialogs.Answer(Sub() g.Show())
        Assert.Equal("t1", IxriDor.mMain.kockica1)
        IxriDor.mMain.bPitaj = False
        g.Close()
    End Sub

    <Fact>
    Public Sub CustomDiceFacesShowInDialogAndGame()
        IxriDor.My.Settings.bZvuk = False
        Dim faces As New List(Of String)
        For i As Integer = 1 To 6
            ' Face i is 40 + i pixels wide, so the width of a die's image tells which face file it
            ' came from.
            faces.Add(Slika("lice" & i & ".png", 40 + i))
            IxriDor.My.Settings("custom" & i) = faces.Last()
        Next
        IxriDor.My.Settings.kockice = "custom"
        Dim c As New IxriDor.fCustom
        c.Show()
        ' faces(3) is the fourth face, the one shown by txt4 and pct4.
        Assert.Equal(faces(3), c.txt4.Text)
        Assert.Equal(faces(3), c.pct4.ImageLocation)
        c.Close()
        Dim g As New IxriDor.fYamb1
        Dialogs.Answer(Sub() g.Show())
        Dim dice As Label() = {g.lB1, g.lB2, g.lB3, g.lB4, g.lB5, g.lB6}
        Dialogs.Answer(Sub()
                           g.cBacaj.PerformClick()
                           ' Three seconds of message pumping give the throw's timers time to
                           ' finish before the dice are read.
                           Pump(3000)
                       End Sub)
        Assert.Equal("custom", IxriDor.My.Settings.kockice)
        ' Each die label's Tag holds its face number. An image width of 40 + face proves the
        ' custom file for that face was used.
        Assert.All(dice, Sub(d) Assert.Equal(40 + CInt(d.Tag), d.Image.Width))
        IxriDor.mMain.bPitaj = False
        g.Close()
        ' kockice is put back to "1" so later boards do not load the custom images.
        IxriDor.My.Settings.kockice = "1"
    End Sub
End Class
