Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports IxriDor

''' <summary>
''' The one-player game (fYamb1) as a user plays it: the board is created and shown as fMain does,
''' dice are set the way a throw and a keep leave them, and cells are clicked through their own
''' handlers. Dialogs are answered by Dialogs.Answer, file dialogs by FileDialog below.
''' </summary>
Public Class Yamb1Tests
    Inherits FormTests
    ''' <summary>
    ''' Public and non-public instance members are searched, so the board's handlers and controls
    ''' can be reached by name.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public

    ''' <summary>
    ''' The options are set before the board is created so its load sees them. Sound, screenshots
    ''' and music are off; the clock and move counter are on, which MoveCounterAndClockFollowOptions
    ''' relies on. Show runs inside Answer so any dialog raised at load is answered.
    ''' </summary>
    Private Shared Function NewBoard() As fYamb1
        IxriDor.My.Settings.bZvuk = False : IxriDor.My.Settings.bScreens = False : IxriDor.My.Settings.bMuzika = False
        IxriDor.My.Settings.bVreme = True : IxriDor.My.Settings.bPotezi = True
        Dim f As New fYamb1
        Dialogs.Answer(Sub() f.Show())
        Return f
    End Function

    ''' <summary>
    ''' bPitaj is turned off so Close skips the exit question.
    ''' </summary>
    Private Shared Sub CloseBoard(ByVal f As Form)
        mMain.bPitaj = False
        f.Close()
    End Sub

    ''' <summary>Sets the kept dice (l1..l5) and the throw number as a throw and keeps leave them.</summary>
    Private Shared Sub Dice(ByVal f As fYamb1, ByVal throwNo As String, ByVal csv As String)
        ' Four extra commas guarantee at least five fields. For example, "1,1,1,1" gives a fifth
        ' empty die and "" gives five empty ones.
        Dim d As String() = (csv & ",,,,").Split(","c)
        Dim kept As Label() = {f.l1, f.l2, f.l3, f.l4, f.l5}
        For i As Integer = 0 To 4
            kept(i).Tag = d(i) : kept(i).Text = d(i)
        Next
        f.lBacanje.Text = throwNo
        ' Both flags are cleared so the next click counts as a left click in a turn with no entry
        ' made yet.
        mMain.Upisano = False : mMain.RightButton = False
    End Sub

    Private Shared Function Cell(ByVal f As fYamb1, ByVal name As String) As Label
        Return CType(GetType(fYamb1).GetProperty(name, Flags).GetValue(f), Label)
    End Function

    ''' <summary>Clicks a control as a left click does, answering the dialogs it shows.</summary>
    Private Shared Function Click(ByVal f As fYamb1, ByVal name As String, ByVal ParamArray replies() As String) As List(Of String)
        ' The handler is found as name & "_Click", and the control itself is passed as sender,
        ' just as a real click would pass it.
        Dim handler As MethodInfo = GetType(fYamb1).GetMethod(name & "_Click", Flags)
        Dim sender As Object = GetType(fYamb1).GetProperty(name, Flags).GetValue(f)
        Return Dialogs.Answer(Sub() handler.Invoke(f, {sender, EventArgs.Empty}), replies)
    End Function

    ''' <summary>A right click on a cell: MouseDown with the right button, then the Click it raises.</summary>
    Private Shared Function RightClick(ByVal f As fYamb1, ByVal name As String) As List(Of String)
        ' The MouseDown handler's name is matched without regard to case. It gets a right-button
        ' MouseEventArgs with one click at (5,5).
        Dim down As MethodInfo = GetType(fYamb1).GetMethods(Flags).First(Function(m) m.Name.Equals(name & "_MouseDown", StringComparison.OrdinalIgnoreCase))
        Dim sender As Object = GetType(fYamb1).GetProperty(name, Flags).GetValue(f)
        Dim shown As List(Of String) = Dialogs.Answer(Sub() down.Invoke(f, {sender, New MouseEventArgs(MouseButtons.Right, 1, 5, 5, 0)}))
        ' The dialogs from the MouseDown and from the Click are returned together, in order.
        shown.AddRange(Click(f, name))
        Return shown
    End Function

    ''' <summary>
    ''' Runs a menu command that shows a file dialog and presses the dialog's Save/Open button, or
    ''' Cancel; message boxes after it get their first button. Returns what was shown, in order.
    ''' </summary>
    Friend Shared Function FileDialog(ByVal item As ToolStripMenuItem, ByVal accept As Boolean) As List(Of String)
        ' The timer never stops itself. It checks every modal form each 50 ms until PerformClick
        ' below returns, because that call blocks while the dialog is open.
        Dim shown As New List(Of String)
        Dim t As New Timer With {.Interval = 50}
        AddHandler t.Tick, Sub()
                               For Each d As Form In Application.OpenForms.Cast(Of Form)().Where(Function(o) o.Modal).ToList()
                                   ' Buttons are searched through every nested control, since a
                                   ' file dialog's buttons sit inside panels.
                                   Dim buttons As List(Of Button) = AllControls(d).OfType(Of Button)().ToList()
                                   If d.GetType().Name = "MessageBoxForm" Then
                                       shown.Add(CStr(d.GetType().GetField("msgbox_text", Flags).GetValue(d)))
                                       buttons.First().PerformClick()
                                   Else
                                       shown.Add("file dialog")
                                       ' Ampersands are removed so a button labelled with a
                                       ' mnemonic, such as "&Save", still matches. First throws if
                                       ' no matching button exists.
                                       buttons.First(Function(b) If(accept, {"Save", "Open"}, {"Cancel"}).Contains(b.Text.Replace("&", ""))).PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        item.PerformClick()
        ' Disposing the timer once the menu command has returned stops any further ticks.
        t.Dispose()
        Return shown
    End Function

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        ' Flattens the control tree depth first: each child is followed by all of its own
        ' descendants.
        Return c.Controls.Cast(Of Control)().SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    <Fact>
    Public Sub OnePlayerButtonOpensBoardWithTypedName()
        IxriDor.My.Settings.bZvuk = False : IxriDor.My.Settings.bMuzika = False
        Dim menu As New fMain
        Dialogs.Answer(Sub() menu.Show())
        Dim handler As MethodInfo = GetType(fMain).GetMethod("c1igrac_Click", Flags)
        Dim shown As List(Of String) = Dialogs.Answer(Sub() handler.Invoke(menu, {menu, EventArgs.Empty}), "Ana")
        Dim board As fYamb1 = Application.OpenForms.OfType(Of fYamb1)().Last()
        Assert.Equal({"Unesite ime igrača"}, shown)
        Assert.Equal("Ana", board.lPlayer.Text)
        ' A fresh one-player board has 112 moves: eight columns (D, S, R, N, SN, G, DG and GD) of
        ' 14 rows each.
        Assert.Equal(112, mMain.BrPoteza)
        Assert.False(menu.Visible)
        CloseBoard(board)
    End Sub

    ''' <summary>
    ''' With 112 moves left a turn allows 3 throws; with 1 move left it allows 5. The loop stops at
    ''' 9 in case the button never disables.
    ''' </summary>
    <Theory>
    <InlineData(112, 3)>
    <InlineData(1, 5)>
    Public Sub ThrowRollsFreeDiceOnlyAndLimitsThrows(ByVal moves As Integer, ByVal throws As Integer)
        Dim f As fYamb1 = NewBoard()
        mMain.BrPoteza = moves
        Dim count As Integer = 0
        Dim kept As String = ""
        Do While f.cBacaj.Enabled And count < 9
            Dialogs.Answer(Sub()
                               f.cBacaj.PerformClick()
                               Dim stopAt As Date = Now.AddSeconds(5)
                               ' Each throw waits until tTick stops, or at most five seconds.
                               Do While f.tTick.Enabled And Now < stopAt
                                   Application.DoEvents()
                               Loop
                           End Sub)
            count += 1
            If count = 1 Then
                Assert.All({f.lB1, f.lB2, f.lB3, f.lB4, f.lB5, f.lB6}, Sub(d) Assert.Contains(CStr(d.Tag), {"1", "2", "3", "4", "5", "6"}))
                kept = CStr(f.lB1.Tag)
                ' After the first throw, lB1 is clicked to keep it. Its face moves to l1, and no
                ' later throw may change it or refill lB1.
                Click(f, "lB1")
            End If
            Assert.Equal(kept, CStr(f.l1.Tag))
            Assert.Equal("", CStr(f.lB1.Tag))
        Loop
        Assert.Equal(throws, count)
        Assert.Equal(CStr(throws), f.lBacanje.Text)
        ' Clicking the kept die puts its face back in lB1 and empties l1.
        Click(f, "l1")
        Assert.Equal("", CStr(f.l1.Tag))
        Assert.Equal(kept, CStr(f.lB1.Tag))
        CloseBoard(f)
    End Sub

    ''' <summary>
    ''' Each row gives a cell, the throw number, the chosen dice and the expected cell and total.
    ''' lSTriling's 42 is 30 + 3 × 4. lSKenta gives 50 on the second throw, while
    ''' FullGameEndsAndOffersScoreToHighScores counts 60 for it on the first throw. lSMax scores 26
    ''' but adds 0, because its column's Min and ones rows are empty.
    ''' </summary>
    <Theory>
    <InlineData("lD1", "1", "1,1,3,5,1", "3", "3")>
    <InlineData("lS6", "2", "6,6,3,6", "18", "18")>
    <InlineData("lR2para", "1", "3,3,5,5,1", "36", "36")>
    <InlineData("lSTriling", "3", "4,4,4,1,2", "42", "42")>
    <InlineData("lSKenta", "2", "1,2,3,4,5", "50", "50")>
    <InlineData("lSFul", "3", "2,2,2,5,5", "76", "76")>
    <InlineData("lDGYamb", "3", "3,3,3,3,3", "95", "95")>
    <InlineData("lSN5", "1", "5,5,2,5,1", "15", "15")>
    <InlineData("lNKare", "1", "6,6,6,6,1", "94", "94")>
    <InlineData("lSMax", "2", "6,6,5,5,4", "26", "0")>
    Public Sub CellScoresFromChosenDice(ByVal name As String, ByVal throwNo As String, ByVal chosen As String, ByVal score As String, ByVal total As String)
        Dim f As fYamb1 = NewBoard()
        Dice(f, throwNo, chosen)
        Assert.Empty(Click(f, name))
        Assert.Equal(score, Cell(f, name).Text)
        Assert.Equal(total, f.lZBIR.Text)
        ' A successful entry uses one move (112 to 111) and resets the throw number to 0.
        Assert.Equal(111, mMain.BrPoteza)
        Assert.Equal("0", f.lBacanje.Text)
        CloseBoard(f)
    End Sub

    ''' <summary>
    ''' Each row sets up one reason a cell refuses: the throw number, a filled cell, an entry
    ''' already made, an announcement, or too few dice. The reply "No" answers the no-dice row's
    ''' continue question; the other rows' boxes take their first button.
    ''' </summary>
    <Theory>
    <InlineData("lD2", "1", "", "", "Polje nije na redu!")>
    <InlineData("lG1", "1", "", "", "Polje nije na redu!")>
    <InlineData("lDG2", "1", "", "", "Polje nije na redu!")>
    <InlineData("lGD1", "1", "", "", "Polje nije na redu!")>
    <InlineData("lD1", "1", "lD1", "", "Polje je popunjeno!")>
    <InlineData("lS1", "2", "", "Upisano", "Već ste izvršili upis!")>
    <InlineData("lD1", "1", "", "Najava", "Polje je najavljeno!")>
    <InlineData("lR1", "2", "", "", "Možete upisati samo posle prvog bacanja!")>
    <InlineData("lN1", "2", "", "", "Nijedno polje nije najavljeno!")>
    <InlineData("lSN1", "2", "", "", "Kolona nije najavljena!")>
    <InlineData("lSMax", "1", "", "4 dice", "Morate da izaberete 5 kockica!")>
    <InlineData("lS1", "1", "", "no dice", "Niste izabrali nijednu kockicu!" & vbCrLf & "Nastaviti?")>
    Public Sub CellRefusesWithMessage(ByVal name As String, ByVal throwNo As String, ByVal filled As String, ByVal state As String, ByVal message As String)
        Dim f As fYamb1 = NewBoard()
        ' The rows choose either no dice, four ones or five ones.
        Dice(f, throwNo, If(state = "no dice", "", If(state = "4 dice", "1,1,1,1", "1,1,1,1,1")))
        If filled <> "" Then Cell(f, filled).Text = "7"
        mMain.Upisano = (state = "Upisano")
        mMain.Najava = (state = "Najava")
        Dim before As String = Cell(f, name).Text
        ' The cell text and the move count must be left unchanged by a refusal.
        Assert.Equal({message}, Click(f, name, "No"))
        Assert.Equal(before, Cell(f, name).Text)
        Assert.Equal(112, mMain.BrPoteza)
        ' Najava is module-level state, so it is cleared before later boards inherit it.
        mMain.Najava = False
        CloseBoard(f)
    End Sub

    <Theory>
    <InlineData("lSN1")> <InlineData("lSN2")> <InlineData("lSN3")> <InlineData("lSN4")> <InlineData("lSN5")>
    <InlineData("lSN6")> <InlineData("lSNMax")> <InlineData("lSNMin")> <InlineData("lSN2para")> <InlineData("lSNTriling")>
    <InlineData("lSNKenta")> <InlineData("lSNFul")> <InlineData("lSNKare")> <InlineData("lSNYamb")>
    Public Sub FilledSnCellRefusedWithoutAnnouncement(ByVal name As String)
        ' Every row of the SN column gives the same refusal for a cell that is already filled.
        Dim f As fYamb1 = NewBoard()
        Dice(f, "1", "2,2,2,2,2")
        Cell(f, name).Text = "7"
        Assert.Equal({"Polje je popunjeno!"}, Click(f, name))
        Assert.Equal("7", Cell(f, name).Text)
        Assert.Equal(112, mMain.BrPoteza)
        CloseBoard(f)
    End Sub

    <Theory>
    <InlineData("lNKare", "lNKare")>
    <InlineData("lSN2", "lSNKare")>
    Public Sub AnnouncedCellTakesEntryOnLaterThrow(ByVal announce As String, ByVal write As String)
        ' Announcing is a right click on the first throw with no dice kept. In the second row,
        ' right-clicking lSN2 announces the SN column, after which lSNKare, a different row, takes
        ' the entry.
        Dim f As fYamb1 = NewBoard()
        Dice(f, "1", "")
        Assert.Empty(RightClick(f, announce))
        Assert.True(mMain.Najava Or mMain.SlNajava)
        Dice(f, "3", "6,6,6,6,1")
        ' On the third throw a plain cell is refused while the announcement stands. The announced
        ' cell then takes 6,6,6,6,1 for 94, and the flags and the SN panel clear.
        Assert.Equal({"Polje je najavljeno!"}, Click(f, "lD1"))
        Assert.Empty(Click(f, write))
        Assert.Equal("94", Cell(f, write).Text)
        Assert.False(mMain.Najava Or mMain.SlNajava Or f.SN.Visible)
        Assert.Equal(111, mMain.BrPoteza)
        CloseBoard(f)
    End Sub

    <Fact>
    Public Sub ColumnBonusAndMaxMinRow()
        Dim f As fYamb1 = NewBoard()
        For Each n As String In {"1", "2", "3", "4", "5", "6"}
            ' Five of each face: the six rows sum to 5 + 10 + 15 + 20 + 25 + 30 = 105, and lZD
            ' shows 135, including 30 more.
            Dice(f, "1", String.Join(",", Enumerable.Repeat(n, 5)))
            Click(f, "lD" & n)
        Next
        Assert.Equal("135", f.lZD.Text)
        Dice(f, "1", "6,6,6,6,6") : Click(f, "lDMax")
        Dice(f, "1", "1,1,1,1,1") : Click(f, "lDMin")
        ' Max 30 and Min 5 give (30 − 5) × 5 ones = 125, and lZ2D shows 155 with the 30 added. The
        ' total is 135 + 155 = 290, after 8 moves (112 − 8 = 104).
        Assert.Equal("155", f.lZ2D.Text)
        Assert.Equal("290", f.lZBIR.Text)
        Assert.Equal(104, mMain.BrPoteza)
        CloseBoard(f)
    End Sub

    <Fact>
    Public Sub UndoWithF9RestoresCellTotalsAndDice()
        Dim f As fYamb1 = NewBoard()
        For Each n As String In {"1", "2", "3", "4", "5"}
            ' D1 to D5 and the totals are filled directly with 5, 10, 15, 20, 25 and 75, as if
            ' they had been entered earlier.
            Cell(f, "lD" & n).Text = CStr(5 * CInt(n))
        Next
        f.lZD.Text = "75" : f.lZbir1.Text = "75" : f.lZBIR.Text = "75"
        Dice(f, "2", "6,6,6,6,6")
        Click(f, "lD6")
        Assert.Equal("135", f.lZD.Text)
        ' Pumping lets the form's timers run before the Undo item is checked.
        Pump(300)
        Assert.True(f.mnuUndo.Enabled)
        Assert.Equal(Keys.F9, f.mnuUndo.ShortcutKeys)
        ' Undo must empty lD6 and restore the totals, the move count, throw 2 and the kept dice. A
        ' new click on lD6 then scores 6 × 5 = 30.
        Assert.Equal({"Upis je poništen."}, Dialogs.Answer(Sub() f.mnuUndo.PerformClick()))
        Assert.Equal("", f.lD6.Text)
        Assert.Equal("75", f.lZD.Text)
        Assert.Equal("75", f.lZBIR.Text)
        Assert.Equal(112, mMain.BrPoteza)
        Assert.Equal("2", f.lBacanje.Text)
        Assert.Equal("6", CStr(f.l5.Tag))
        Assert.Empty(Click(f, "lD6"))
        Assert.Equal("30", f.lD6.Text)
        CloseBoard(f)
    End Sub

    <Theory>
    <InlineData("lGMax", "lGMin", "8", "6,6,6,6,6", "96")>
    <InlineData("lGMin", "lGMax", "30", "1,1,1,1,2", "102")>
    Public Sub UndoOfMaxMinInGColumnTakesScoreOffMaxMinRow(ByVal name As String, ByVal other As String, ByVal otherValue As String, ByVal chosen As String, ByVal score As String)
        Dim f As fYamb1 = NewBoard()
        ' In the G column the other bound and the ones row are filled in first. First row: (30 −
        ' 8) × 3 = 66, shown as 96 with 30 added. Second row: (30 − 6) × 3 = 72, shown as 102.
        Cell(f, other).Text = otherValue : f.lG1.Text = "3" : f.lG2para.Text = "10"
        f.lZG.Text = "40" : f.lZbir1.Text = "40" : f.lZBIR.Text = "40"
        Dice(f, "2", chosen)
        Click(f, name)
        Assert.Equal(score, f.lZ2G.Text)
        Pump(300)
        Assert.Equal({"Upis je poništen."}, Dialogs.Answer(Sub() f.mnuUndo.PerformClick()))
        Assert.Equal("", Cell(f, name).Text)
        ' Undo must take the whole Max/Min row score back to 0 and leave the column and grand
        ' totals at 40.
        Assert.Equal("0", f.lZ2G.Text)
        Assert.Equal("40", f.lZG.Text)
        Assert.Equal("40", f.lZBIR.Text)
        CloseBoard(f)
    End Sub

    <Fact>
    Public Sub SaveThenLoadGivesSameBoard()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "yamb1test.x1y")
        Dim f As fYamb1 = NewBoard()
        ' The saved board holds two entries, an announcement of lNYamb and throw 2 with four 4s
        ' kept. So the loaded board must show 110 moves, throw 2, a 4 in l4 and Najava set.
        Dice(f, "1", "1,1,3,5,1") : Click(f, "lD1")
        Dice(f, "1", "2,2,2,5,5") : Click(f, "lSNFul")
        Dice(f, "1", "") : RightClick(f, "lNYamb")
        Dice(f, "2", "4,4,4,4")
        f.lPlayer.Text = "Ana"
        File.Delete(path)
        f.cdbSave.FileName = path
        Assert.Equal({"file dialog", "Igra je snimljena."}, FileDialog(f.mnuSave, True))
        Dim g As fYamb1 = NewBoard()
        g.cdbOpen.FileName = path
        Assert.Equal({"file dialog", "Igra je učitana."}, FileDialog(g.mnuLoad, True))
        ' Every control in Panel1 is compared by name, so a mismatch reports which control
        ' differs.
        For Each c As Control In f.Panel1.Controls
            Assert.Equal(c.Name & "=" & c.Text, c.Name & "=" & g.Panel1.Controls(c.Name).Text)
        Next
        Assert.Equal({"Ana", "110", "2", "4"}, {g.lPlayer.Text, g.lPotezi.Text, g.lBacanje.Text, CStr(g.l4.Tag)})
        Assert.True(mMain.Najava)
        Assert.Equal(path, mMain.sPathIgre)
        mMain.Najava = False
        CloseBoard(f) : CloseBoard(g)
        File.Delete(path)
    End Sub

    <Fact>
    Public Sub CancelledFileDialogNeitherSavesNorLoads()
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "yamb1cancel.x1y")
        ' After a cancelled save no file may exist. The load file written next sets the move count
        ' to 50, so a cancelled load must leave 111 moves and the 3 in lD1 untouched.
        File.Delete(path)
        Dim f As fYamb1 = NewBoard()
        f.cdbSave.FileName = path
        Assert.Equal({"file dialog"}, FileDialog(f.mnuSave, False))
        Assert.False(File.Exists(path))
        File.WriteAllText(path, "[Other]" & vbCrLf & "BrPoteza=50" & vbCrLf)
        Dice(f, "1", "1,1,3,5,1") : Click(f, "lD1")
        f.cdbOpen.FileName = path
        Assert.Equal({"file dialog"}, FileDialog(f.mnuLoad, False))
        Assert.Equal(111, mMain.BrPoteza)
        Assert.Equal("3", f.lD1.Text)
        CloseBoard(f)
        File.Delete(path)
    End Sub

    <Theory>
    <InlineData(14, False, 0, "Ne možete sada da snimite igru, ima manje od 15 poteza do kraja!")>
    <InlineData(100, True, 110, "Mora proći 30 poteza da biste ponovo mogli da snimite igru." & vbCrLf & "(trenutno je preostalo 20 poteza)")>
    Public Sub SaveRefusedNearEndOrTooSoon(ByVal moves As Integer, ByVal loaded As Boolean, ByVal lastSave As Integer, ByVal message As String)
        Dim f As fYamb1 = NewBoard()
        ' First row: 14 moves left is under the 15 needed to save. Second row: a loaded game last
        ' saved at 110 moves and now at 100 has had 10 moves, so 20 of the 30 remain, as the
        ' message says.
        mMain.BrPoteza = moves : mLoadSave.bUcitanaIgra = loaded : mLoadSave.CurBrojPoteza = lastSave
        Assert.Equal({message}, Dialogs.Answer(Sub() f.mnuSave.PerformClick()))
        mLoadSave.bUcitanaIgra = False
        CloseBoard(f)
    End Sub

    <Fact>
    Public Sub ClickOnNameRenamesPlayer()
        Dim f As fYamb1 = NewBoard()
        Click(f, "lPlayer", "Milica")
        Assert.Equal("Milica", f.lPlayer.Text)
        Assert.Equal("Milica", IxriDor.My.Settings.Player1)
        ' The reply is wrapped in an array so the queue holds one Nothing reply, which cancels the
        ' box. Passing Nothing directly would make the reply array itself Nothing.
        Click(f, "lPlayer", New String() {Nothing})
        Assert.Equal("Milica", f.lPlayer.Text)
        CloseBoard(f)
    End Sub

    <Fact>
    Public Sub MoveCounterAndClockFollowOptions()
        Dim f As fYamb1 = NewBoard()
        Dice(f, "1", "1,1,1,1,1") : Click(f, "lD1")
        ' Pumping for more than a second lets the clock's seconds leave "00".
        Pump(1300)
        Assert.True(f.lPotezi.Visible And f.panVreme.Visible)
        Assert.Equal("111", f.lPotezi.Text)
        Assert.NotEqual("00", f.lSecond.Text)
        ' The options change while the board is open, and after another pump the board must hide
        ' the counter and the clock.
        IxriDor.My.Settings.bPotezi = False : IxriDor.My.Settings.bVreme = False
        Pump(1300)
        Assert.False(f.lPotezi.Visible Or f.panVreme.Visible)
        IxriDor.My.Settings.bPotezi = True : IxriDor.My.Settings.bVreme = True
        CloseBoard(f)
    End Sub

    <Theory>
    <InlineData("NovaIgraToolStripMenuItem", "fYamb1")>
    <InlineData("GlavniMeniToolStripMenuItem", "fMain")>
    <InlineData("NajboljiRezultatiToolStripMenuItem", "fHigh")>
    <InlineData("OpcijeToolStripMenuItem", "fOpcije")>
    <InlineData("PomocToolStripMenuItem", "fPomoc")>
    Public Sub MenuOpensItsForm(ByVal item As String, ByVal formName As String)
        Dim f As fYamb1 = NewBoard()
        Dim menuItem As ToolStripMenuItem = CType(GetType(fYamb1).GetProperty(item, Flags).GetValue(f), ToolStripMenuItem)
        ' "Yes" answers the question some items ask first. New game and main menu dispose of the
        ' current board; the other items leave it open.
        Dialogs.Answer(Sub() menuItem.PerformClick(), "Yes")
        Dim opened As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Name = formName And o IsNot f)
        Assert.NotNull(opened)
        Assert.Equal(formName = "fYamb1" Or formName = "fMain", f.IsDisposed)
        CloseBoard(opened)
        If Not f.IsDisposed Then CloseBoard(f)
    End Sub

    <Fact>
    Public Sub ExitAsksAndNoKeepsGame()
        Dim f As fYamb1 = NewBoard()
        ' bPitaj is turned on so Izlaz asks the question, and "No" must keep the board open.
        mMain.bPitaj = True
        Assert.Equal({"Da li ste sigurni da želite da izađete?"}, Dialogs.Answer(Sub() f.IzlazToolStripMenuItem.PerformClick(), "No"))
        Assert.True(f.Visible)
        CloseBoard(f)
    End Sub

    <Fact>
    Public Sub FullGameEndsAndOffersScoreToHighScores()
        Dim f As fYamb1 = NewBoard()
        f.lPlayer.Text = "Cela igra"
        ' Naj10rez is set to 0 before the game, so the final score must be offered to the high
        ' scores.
        IxriDor.My.Settings.Naj10rez = 0
        Dim down As String() = {"1", "2", "3", "4", "5", "6", "Max", "Min", "2para", "Triling", "Kenta", "Ful", "Kare", "Yamb"}
        Dim order As New List(Of String)
        For Each col As String In {"D", "S", "R", "N", "SN"}
            ' D, S, R, N and SN are filled top to bottom, and G bottom to top.
            order.AddRange(down.Select(Function(r) "l" & col & r))
        Next
        order.AddRange(down.Reverse().Select(Function(r) "lG" & r))
        ' DG is filled from 1 down to Max and from Yamb up to Min; GD is filled from Max up to 1
        ' and from Min down to Yamb.
        order.AddRange({"1", "2", "3", "4", "5", "6", "Max", "Yamb", "Kare", "Ful", "Kenta", "Triling", "2para", "Min"}.Select(Function(r) "lDG" & r))
        order.AddRange({"Max", "6", "5", "4", "3", "2", "1", "Min", "2para", "Triling", "Kenta", "Ful", "Kare", "Yamb"}.Select(Function(r) "lGD" & r))
        ' Each row gets the same dice in every column: rows 1-6 score 5 x face (105, +30 bonus),
        ' Max 30 and Min 6 give (30 - 6) x 5 = 120 (+30), and the hands give 36+42+60+76+94+95 = 403.
        Dim chosen As New Dictionary(Of String, String) From {{"Max", "6,6,6,6,6"}, {"Min", "1,1,1,1,2"}, {"2para", "3,3,5,5,1"},
            {"Triling", "4,4,4,1,2"}, {"Kenta", "1,2,3,4,5"}, {"Ful", "2,2,2,5,5"}, {"Kare", "6,6,6,6,1"}, {"Yamb", "3,3,3,3,3"}}
        For Each n As String In {"1", "2", "3", "4", "5", "6"}
            chosen(n) = String.Join(",", Enumerable.Repeat(n, 5))
        Next
        Dim shown As New List(Of String)
        For Each name As String In order
            ' The row key is the name without the "l" and its column letters: "lSN2para" becomes
            ' "2para". No row name starts with D, S, G, R or N, so TrimStart never eats into the
            ' row itself.
            Dice(f, "1", chosen(name.Substring(1).TrimStart("D"c, "S"c, "G"c, "R"c, "N"c)))
            shown.AddRange(Click(f, name))
            Assert.NotEqual("", Cell(f, name).Text)
        Next
        ' Over all 112 clicks the only message shown is the one at the end of the game.
        Assert.Equal({"Kraj igre!"}, shown)
        Assert.Equal(0, mMain.BrPoteza)
        ' Each column scores 135 + 150 + 403 = 688. Eight columns give 1080, 1200 and 3224 for the
        ' three parts, and 5504 in all.
        Assert.Equal({"1080", "1200", "3224", "5504"}, {f.lZbir1.Text, f.lZbir2.Text, f.lZbir3.Text, f.lZBIR.Text})
        Dim score As String = f.lZBIR.Text
        ' The game-over timer's tick is run here directly, as the timer would run it: a closed
        ' two- or four-player board left from another test still ticks and could take the flag.
        Assert.True(f.tGameOver.Enabled)
        ' The tick handler is invoked with the timer as sender, and it must stop the timer and
        ' offer the score to the high-score table.
        Dim tick As MethodInfo = GetType(fYamb1).GetMethod("tGameOver_Tick", Flags)
        shown = Dialogs.Answer(Sub() tick.Invoke(f, {f.tGameOver, EventArgs.Empty}))
        Assert.False(f.tGameOver.Enabled)
        Assert.Equal({"Cela igra - " & score & " je jedan od najboljih rezultata!"}, shown)
        Dim high As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(o) o.Name = "fHigh")
        Assert.NotNull(high)
        high.Close()
        CloseBoard(f)
    End Sub
End Class
