Imports System.Linq
Imports System.Reflection
Imports IxriDor

''' <summary>
''' The two-player game's jobs: it starts clean from the main menu, asks before closing, a new
''' game after an announcement can be played, a closed game's timers stop, a filled SN cell is
''' refused, and the last entry ends the game with the winner and the high scores.
''' </summary>
Public Class Yamb2Tests
    Inherits FormTests
    ''' <summary>
    ''' Reads a control by its property name through reflection, public or not, and casts it to T;
    ''' the theory below passes all 28 SN cell names through it instead of naming each field. A
    ''' misspelt name gives no property, so GetValue fails with NullReferenceException.
    ''' </summary>
    Private Shared Function Ctl(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return CType(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(owner), T)
    End Function

    ' Raises the control's Click as a mouse click would.
    Private Shared Sub ClickOn(ByVal c As Control)
        ' Labels have no PerformClick, so the protected OnClick is reached through reflection;
        ' this fires Click on cells and dice even though nothing is clicked with the mouse.
        GetType(Control).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' Both settings are set to False before the form is built. Show runs inside Dialogs.Answer
    ''' with no answers given, as every form action in these tests does.
    ''' </summary>
    Private Shared Function OpenGame() As fYamb2
        IxriDor.My.Settings.bZvuk = False
        IxriDor.My.Settings.bScreens = False
        Dim f As New fYamb2
        Dialogs.Answer(Sub() f.Show())
        Return f
    End Function

    ''' <summary>
    ''' With bPitaj True, closing asks a question first, as the exit test shows. Clearing it lets
    ''' every test close its game without a prompt.
    ''' </summary>
    Private Shared Sub CloseGame(ByVal f As Form)
        mMain.bPitaj = False
        f.Close()
    End Sub

    <Fact>
    Public Sub TwoPlayerGameFromMainMenuShowsNamesAnd224Moves()
        IxriDor.My.Settings.bZvuk = False
        ' Stale values are planted on purpose: 5 moves, all three announcement flags and the
        ' loaded-game flag. The asserts below then prove that starting from the main menu resets
        ' each of them.
        mMain.BrPoteza = 5 : mMain.Najava = True : mMain.SlNajava = True : mMain.Upisano = True : mLoadSave.bUcitanaIgra = True
        ' The two answers fill the two name prompts in the order they are asked. The fMain is
        ' created but never shown; only its c2igraca control is clicked.
        Dim shown = Dialogs.Answer(Sub() ClickOn(New fMain().c2igraca), "Ana", "Marko")
        ' Single fails if an earlier test left an fYamb2 open, which is why every test ends with
        ' CloseGame.
        Dim f As fYamb2 = Application.OpenForms.OfType(Of fYamb2)().Single()
        Assert.Equal({"Unesite ime prvog igrača", "Unesite ime drugog igrača"}, shown)
        Assert.Equal("Ana", f.lPlayer.Text)
        Assert.Equal("Marko", f.lPlayer2.Text)
        Assert.Equal(224, mMain.BrPoteza)
        ' Or on Booleans does not short-circuit, so one assertion checks that all four flags were
        ' cleared.
        Assert.False(mMain.Najava Or mMain.SlNajava Or mMain.Upisano Or mLoadSave.bUcitanaIgra)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub IzlazAsksAndNoKeepsTheGame()
        Dim f As fYamb2 = OpenGame()
        mMain.bPitaj = True
        ' "No" answers the exit question. The form must survive, so IsDisposed stays False.
        Dim shown = Dialogs.Answer(Sub() f.IzlazTool1StripMenuItem.PerformClick(), "No")
        Assert.Equal({"Da li ste sigurni da želite da izađete?"}, shown)
        Assert.False(f.IsDisposed)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub NewGameAfterAnnouncementIsPlayable()
        Dim old As fYamb2 = OpenGame()
        ' Setting Najava makes this the new-game path taken after an announcement.
        mMain.Najava = True
        mMain.bPitaj = True
        Dim shown = Dialogs.Answer(Sub() old.NovaIgraTool1StripMenuItem.PerformClick(), "Yes")
        ' The old game closes without the exit question, and the next close asks again.
        Assert.Equal({"Da li ste sigurni da želite novu igru?"}, shown)
        Assert.True(old.IsDisposed)
        Assert.True(mMain.bPitaj)
        ' Single holds only because the old form is already disposed and the new one has replaced
        ' it.
        Dim f As fYamb2 = Application.OpenForms.OfType(Of fYamb2)().Single()
        ' A throw and 1500 ms of pumping give its timers time to run. Then all five dice lB1 to
        ' lB5 are clicked, and lD1 is written.
        shown = Dialogs.Answer(Sub()
                                   f.cBacaj.PerformClick()
                                   Pump(1500)
                                   For Each d In {f.lB1, f.lB2, f.lB3, f.lB4, f.lB5}
                                       ClickOn(d)
                                   Next
                                   ClickOn(f.lD1)
                               End Sub)
        ' No dialog means no refusal. The entry lands in lD1, the count drops from 224 to 223, and
        ' the turn passes to the second player.
        Assert.Empty(shown)
        Assert.NotEqual("", f.lD1.Text)
        Assert.Equal(223, mMain.BrPoteza)
        Assert.True(f.pct2.Visible)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub ClosedGameTimersStop()
        Dim f As fYamb2 = OpenGame()
        CloseGame(f)
        ' The flag is set only after Close, so any timer still running on the closed form would
        ' meet it during the 2000 ms pump. The test expects the flag to stay set and no fHigh to
        ' open.
        mMain.bGameOver = True
        Dialogs.Answer(Sub() Pump(2000))
        Assert.True(mMain.bGameOver)
        Assert.Empty(Application.OpenForms.OfType(Of fHigh)())
        ' bGameOver is shared state, so it is reset for the tests that follow.
        mMain.bGameOver = False
    End Sub

    <Theory>
    <InlineData("lSN1")>
    <InlineData("lSN2")>
    <InlineData("lSN3")>
    <InlineData("lSN4")>
    <InlineData("lSN5")>
    <InlineData("lSN6")>
    <InlineData("lSNMax")>
    <InlineData("lSNMin")>
    <InlineData("lSN2para")>
    <InlineData("lSNTriling")>
    <InlineData("lSNKenta")>
    <InlineData("lSNFul")>
    <InlineData("lSNKare")>
    <InlineData("lSNYamb")>
    <InlineData("l1SN1")>
    <InlineData("l1SN2")>
    <InlineData("l1SN3")>
    <InlineData("l1SN4")>
    <InlineData("l1SN5")>
    <InlineData("l1SN6")>
    <InlineData("l1SNmax")>
    <InlineData("l1SNMin")>
    <InlineData("l1SN2para")>
    <InlineData("l1SNTriling")>
    <InlineData("l1SNKenta")>
    <InlineData("l1SNFul")>
    <InlineData("l1SNKare")>
    <InlineData("l1SNYamb")>
    Public Sub FilledSnCellIsRefusedWithoutAnnouncement(ByVal cellName As String)
        Dim f As fYamb2 = OpenGame()
        ' Names starting with "l1" belong to the second player. The turn pictures are set to match
        ' the cell's owner, so the click can only be refused because the cell is full.
        Dim secondPlayer As Boolean = cellName.StartsWith("l1")
        f.pct1.Visible = Not secondPlayer
        f.pct2.Visible = secondPlayer
        f.lBacanje.Text = "1"
        Dim cell As Label = Ctl(Of Label)(f, cellName)
        ' The cell is prefilled with "5" and RightButton is False. The click must then show the
        ' filled-cell message, leave "5" in place and keep the 224 moves.
        cell.Text = "5"
        mMain.RightButton = False
        Dim shown = Dialogs.Answer(Sub() ClickOn(cell))
        Assert.Equal({"Polje je popunjeno!"}, shown)
        Assert.Equal("5", cell.Text)
        Assert.Equal(224, mMain.BrPoteza)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub LastEntryShowsWinnerAndOffersBothScoresToHighScores()
        ' Ten high-score slots with three keys each give 30 keys. Their values are kept so the
        ' loop at the end can put the table back after this game has written to it.
        Dim keys = Enumerable.Range(1, 10).SelectMany(Function(i) {"Naj" & i, "Naj" & i & "rez", "Naj" & i & "_ID"}).ToList()
        Dim table = keys.Select(Function(k) IxriDor.My.Settings(k)).ToList()
        Dim f As fYamb2 = OpenGame()
        f.lPlayer.Text = "Ana" : f.lPlayer2.Text = "Marko"
        ' The totals are set far above ordinary scores. The entry in lD1 raises Ana's total from
        ' 900001 to the 900002 the messages expect, while Marko stays at 900000.
        f.lZbir3.Text = "900001" : f.l1ZBIR.Text = "900000"
        f.l1.Tag = "1"
        ' With one move left, the click on lD1 is the last entry and ends the game.
        mMain.BrPoteza = 1
        Dim shown = Dialogs.Answer(Sub()
                                       ClickOn(f.lD1)
                                       Pump(2000)
                                   End Sub)
        ' The winner message is the first dialog shown; the high-score messages follow in any
        ' order.
        Assert.Equal("Pobednik je Ana!", shown.First())
        Assert.Contains("Ana - 900002 je jedan od najboljih rezultata!", shown)
        Assert.Contains("Marko - 900000 je jedan od najboljih rezultata!", shown)
        Dim high As fHigh = Application.OpenForms.OfType(Of fHigh)().Single()
        high.Close()
        CloseGame(f)
        ' Each saved setting is written back by index, in the same order keys was built.
        For i = 0 To keys.Count - 1
            IxriDor.My.Settings(keys(i)) = table(i)
        Next
    End Sub
End Class
