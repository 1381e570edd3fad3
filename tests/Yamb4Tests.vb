Imports System.IO
Imports System.Linq
Imports System.Reflection
Imports IxriDor

''' <summary>
''' The pairs game (fYamb4) as fMain opens it: the form's Load and closing prompt, team 2's three
''' five-of-a-kind cells, the directed column's game over, undo of lDGYamb, save and load of a
''' .x4y game, and a whole game played through to the winner and the high-score table.
''' </summary>
Public Class Yamb4Tests
    Inherits FormTests
    ''' <summary>
    ''' IgnoreCase lets mixed spellings resolve. For example, the whole-game test builds "l1GKare"
    ''' from Rows, while the form's field is l1Gkare.
    ''' </summary>
    Private Const Any As BindingFlags = BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.IgnoreCase
    ''' <summary>
    ''' The 14 row suffixes. Across 8 columns and 2 teams they give 224 cells, which is the starting
    ''' move count.
    ''' </summary>
    Private Shared ReadOnly Rows As String() = {"1", "2", "3", "4", "5", "6", "Max", "Min", "2para", "Triling", "Kenta", "Ful", "Kare", "Yamb"}

    Private Shared Function Ctl(ByVal f As fYamb4, ByVal name As String) As Control
        Return CType(GetType(fYamb4).GetProperty(name, Any).GetValue(f), Control)
    End Function

    ''' <summary>Raises Click on a control or menu item, as a mouse click does.</summary>
    Private Shared Sub Click(ByVal c As Object)
        ' The lookup pins the parameter list to one EventArgs, so it finds the OnClick of both
        ' controls and menu items such as mnuUndo.
        c.GetType().GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {GetType(EventArgs)}, Nothing).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Shared Sub Tick(ByVal f As fYamb4, ByVal handler As String)
        ' Calls a timer handler by name with a Nothing sender. Its logic then runs once, right
        ' away, instead of waiting for the timer's interval.
        GetType(fYamb4).GetMethod(handler, Any).Invoke(f, {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>
    ''' One throw with team 1's button (cBacaj1, under its name) or team 2's (cBacaj): the click,
    ''' then one tick of the dice timer and the stop tick. Five dice are kept and chosen for
    ''' scoring. A face given replaces the thrown values, as if the throw had landed so.
    ''' </summary>
    Private Shared Sub ThrowAndChoose(ByVal f As fYamb4, ByVal team As Integer, Optional ByVal face As String = Nothing)
        ' The names are crossed. Team 1 uses the "1" suffix with dice lB21 to lB25, while team 2
        ' uses no suffix with dice lB11 to lB15.
        Dim s As String = If(team = 1, "1", "")
        Dim d As String = If(team = 1, "lB2", "lB1")
        Click(Ctl(f, "cBacaj" & s))
        Tick(f, "tMain" & s & "_Tick")
        Tick(f, "tTick" & s & "_Tick")
        For i As Integer = 1 To 5
            ' The Tag is set before each die is clicked, so every kept die carries the given face.
            If face IsNot Nothing Then Ctl(f, d & i).Tag = face
            Click(Ctl(f, d & i))
        Next
        ' CType gives both branches of If the common type Control.
        Click(If(team = 1, CType(f.cIzaberi2, Control), f.cIzaberi))
    End Sub

    Private Shared Function StartFromMain() As fYamb4
        IxriDor.My.Settings.bZvuk = False
        IxriDor.My.Settings.bMuzika = False
        IxriDor.My.Settings.bScreens = False
        Dim m As New fMain
        Dialogs.Answer(Sub() m.Show())
        ' The two answers become the two pair names. Last() picks the fYamb4 just opened.
        Dialogs.Answer(Sub() Click(m.c4igraca), "Ana i Bora", "Ceca i Dule")
        Return Application.OpenForms.OfType(Of fYamb4)().Last()
    End Function

    Private Shared Sub CloseGame(ByVal f As fYamb4)
        mMain.bPitaj = False
        f.Close()
    End Sub

    <Fact>
    Public Sub LoadShowsPairNamesStartsAt224AndExitAsks()
        ' Stale values are planted on purpose so the asserts show that the game's start resets the
        ' move count, bGameOver and Dirigovano.
        mMain.BrPoteza = 7 : mMain.bGameOver = True : mMain.Dirigovano = True
        Dim f As fYamb4 = StartFromMain()
        Assert.Equal("Ana i Bora", f.lPlayer.Text)
        Assert.Equal("Ceca i Dule", f.lPlayer2.Text)
        Assert.Equal(224, mMain.BrPoteza)
        Assert.False(mMain.bGameOver)
        Assert.False(mMain.Dirigovano)
        mMain.bPitaj = True
        ' Close itself asks when bPitaj is True. "No" cancels the close, so the form stays
        ' visible.
        Dim shown As List(Of String) = Dialogs.Answer(Sub() f.Close(), "No")
        Assert.Equal({"Da li ste sigurni da želite da prekinete igru?"}, shown)
        Assert.True(f.Visible)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub ClosedGameStopsItsTimers()
        Dim f As fYamb4 = StartFromMain()
        CloseGame(f)
        Assert.False(f.tGameOver.Enabled)
        Assert.False(f.tVreme.Enabled)
        Assert.False(f.tmrPotezi.Enabled)
    End Sub

    <Theory>
    <InlineData("S")>
    <InlineData("GD")>
    <InlineData("DG")>
    Public Sub Team2YambCellScoresAndPassesTurn(ByVal column As String)
        Dim f As fYamb4 = StartFromMain()
        ' Team 1 writes lS1 only to hand the turn to team 2. After two entries the count goes from
        ' 224 to 222.
        ThrowAndChoose(f, 1)
        Click(f.lS1)
        Assert.True(f.pct2.Visible)
        ' Filling l1GDKare first lets the GD case reach Yamb; the next test shows that l1GDYamb is
        ' refused while that cell is empty.
        f.l1GDKare.Text = "0"
        ThrowAndChoose(f, 2, "4")
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Click(Ctl(f, "l1" & column & "Yamb")))
        Assert.Empty(shown)
        ' Five 4s in a Yamb cell give 100. The same 100 shows in the column sum and in the team
        ' total, since nothing else is written for team 2.
        Assert.Equal("100", Ctl(f, "l1" & column & "Yamb").Text)
        Assert.Equal("100", Ctl(f, "l1Z3" & column).Text)
        Assert.Equal("100", f.l1ZBIR.Text)
        Assert.True(f.pct1.Visible)
        Assert.False(f.pct2.Visible)
        Assert.Equal(222, mMain.BrPoteza)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub Team2YambCellsKeepTheirColumnRules()
        Dim f As fYamb4 = StartFromMain()
        ThrowAndChoose(f, 1)
        Click(f.lS1)
        ThrowAndChoose(f, 2, "4")
        Assert.Equal({"Polje nije na redu!"}, Dialogs.Answer(Sub() Click(f.l1GDYamb)))
        Assert.Equal({"Polje nije na redu!"}, Dialogs.Answer(Sub() Click(f.l1DGKare)))
        ' l1DGYamb is accepted even with the rest of the DG column empty, unlike l1DGKare. Writing
        ' it passes the turn, so the next click is refused as out of turn and l1SYamb stays empty.
        Click(f.l1DGYamb)
        Assert.Equal({"Na redu je drugi igrač!"}, Dialogs.Answer(Sub() Click(f.l1SYamb)))
        Assert.Equal("", f.l1SYamb.Text)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub Team2KareErrorClosesItsOwnCell()
        Dim f As fYamb4 = StartFromMain()
        ThrowAndChoose(f, 1)
        Click(f.lS1)
        ' Filling l1GYamb makes Kare the next cell of the G column, which the whole game fills
        ' from Yamb downward. The click then shows one message, writes "0" there and leaves l1GFul
        ' untouched.
        f.l1GYamb.Text = "0"
        f.l1Z3G.Text = "x"
        ThrowAndChoose(f, 2, "4")
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Click(f.l1Gkare))
        Assert.Single(shown)
        Assert.Equal("0", f.l1Gkare.Text)
        Assert.Equal("", f.l1GFul.Text)
        Assert.True(f.pct1.Visible)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub Team2AnnouncesThroughItsBoxAndDirectsTeam1()
        Dim f As fYamb4 = StartFromMain()
        ThrowAndChoose(f, 1)
        Click(f.lS1)
        ThrowAndChoose(f, 2, "5")
        ' Choosing Yamb in team 2's cboNajava1 announces it. Any other cell is refused until the
        ' announced l1NYamb takes its 105 for five 5s.
        f.cboNajava1.SelectedItem = "Yamb"
        Assert.Equal("Yamb", f.lNajava.Text)
        Assert.Equal({"Polje je najavljeno!"}, Dialogs.Answer(Sub() Click(f.l1S1)))
        Click(f.l1NYamb)
        Assert.Equal("105", f.l1NYamb.Text)
        ' Team 2's announced entry marks team 1's lDRYamb with "D" and sets Dirigovano. Team 1 may
        ' then neither write elsewhere nor announce, and the box falls back to "Nema".
        Assert.Equal("D", f.lDRYamb.Text)
        Assert.True(mMain.Dirigovano)
        Assert.True(f.pct1.Visible)
        ThrowAndChoose(f, 1)
        Assert.Equal({"Polje je dirigovano!"}, Dialogs.Answer(Sub() Click(f.lS2)))
        For Each row As String In {"1", "2"}
            Assert.Equal({"Ne možete najaviti jer polje je dirigovano!"}, Dialogs.Answer(Sub() f.cboNajava.SelectedItem = row))
            Assert.Equal("Nema", f.cboNajava.Text)
        Next
        ' CloseGame does not clear Dirigovano, so it is reset by hand.
        mMain.Dirigovano = False
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub DirectedCellEndingGameNamesTheHigherTeam()
        Dim f As fYamb4 = StartFromMain()
        ' With two moves left, team 1's lN1 (five 1s) marks l1DR1 "D", and team 2's directed
        ' answer (five 6s) is the last entry.
        mMain.BrPoteza = 2
        ThrowAndChoose(f, 1, "1")
        Click(f.lN1)
        Assert.Equal("D", f.l1DR1.Text)
        ThrowAndChoose(f, 2, "6")
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Click(f.l1DR1))
        Assert.Equal({"Pobednici su Ana i Bora!"}, shown)
        Assert.True(mMain.bGameOver)
        mMain.bGameOver = False
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub UndoOfDGYambTakesScoreOffDG()
        Dim f As fYamb4 = StartFromMain()
        ThrowAndChoose(f, 1, "4")
        Click(f.lDGYamb)
        ' Five 4s in lDGYamb give 100 in the DG sum.
        Assert.Equal("100", f.lZ3DG.Text)
        ' One tick of tmrPotezi is what enables the undo menu item.
        Tick(f, "tmrPotezi_Tick")
        Assert.True(f.mnuUndo.Enabled)
        Dim shown As List(Of String) = Dialogs.Answer(Sub() Click(f.mnuUndo))
        Assert.Equal({"Upis je poništen."}, shown)
        Assert.Equal("", f.lDGYamb.Text)
        ' Undo empties the cell and brings the DG, GD and total sums back to "0". The turn stays
        ' with team 1 and the count returns to 224.
        Assert.Equal("0", f.lZ3DG.Text)
        Assert.Equal("0", f.lZ3GD.Text)
        Assert.Equal("0", f.lZBIR.Text)
        Assert.True(f.pct1.Visible)
        Assert.Equal(224, mMain.BrPoteza)
        CloseGame(f)
    End Sub

    <Fact>
    Public Sub SavedGameLoadsBack()
        Dim f As fYamb4 = StartFromMain()
        ThrowAndChoose(f, 1, "4")
        Click(f.lN1)
        ThrowAndChoose(f, 2, "4")
        Click(f.l1DR1)
        ThrowAndChoose(f, 1, "4")
        Click(f.lDGYamb)
        ThrowAndChoose(f, 2, "3")
        Dim file As String = Path.GetTempFileName()
        ' sIniPath points at a fresh temp file before Save4Game and Load4Game run.
        sIniPath = file
        Dialogs.Answer(Sub() Save4Game(f))
        ' A new fYamb4, shown directly rather than through fMain, receives the load. Its texts and
        ' tags are compared cell by cell with the saved form.
        Dim g As New fYamb4
        Dialogs.Answer(Sub() g.Show())
        Dialogs.Answer(Sub() Load4Game(g))
        For Each name As String In {"lN1", "l1DR1", "lDGYamb", "lZ3N", "lZ3DG", "lZBIR", "l1Z3SN", "l1ZBIR", "lPlayer", "lPlayer2", "lBacanje"}
            Assert.Equal(Ctl(f, name).Text, Ctl(g, name).Text)
        Next
        For Each name As String In {"l11", "l15", "l1", "l5", "lBacanje"}
            Assert.Equal(Ctl(f, name).Tag, Ctl(g, name).Tag)
        Next
        ' Three entries were made, so the count is 224 − 3 = 221. The final throw was team 2's and
        ' was not entered, so team 2 still has the turn.
        Assert.Equal(221, mMain.BrPoteza)
        Assert.True(g.pct2.Visible)
        Assert.False(g.pct1.Visible)
        CloseGame(g)
        CloseGame(f)
        ' The file is deleted only after both forms are closed.
        IO.File.Delete(file)
    End Sub

    ''' <summary>
    ''' Each team fills its announced column first, the other team answering each in its directed
    ''' column, and then every other column in its own order, until all 224 cells are filled.
    ''' </summary>
    <Fact>
    Public Sub WholeGamePlaysToWinnerAndHighScores()
        ' Clearing all ten slots lets both final totals take the first two places.
        For i As Integer = 1 To 10
            IxriDor.My.Settings("Naj4_" & i) = ""
            IxriDor.My.Settings("Naj4_" & i & "rez") = 0
        Next
        Dim f As fYamb4 = StartFromMain()
        Dim queues As New Dictionary(Of Integer, Queue(Of String))
        For team As Integer = 1 To 2
            Dim p As String = If(team = 1, "l", "l1")
            Dim order As New List(Of String)
            ' The queues hold no DR cells. Those are filled only when the other team's announced
            ' entry marks one "D".
            For Each c As String In {"N", "D", "S", "R"}
                order.AddRange(Rows.Select(Function(r) p & c & r))
            Next
            ' G runs from Yamb up to 1, GD starts at Max and DG starts at 1. These orders follow
            ' the column rules the earlier tests check.
            order.AddRange(Rows.Reverse().Select(Function(r) p & "G" & r))
            order.AddRange({"Max", "6", "5", "4", "3", "2", "1", "Min", "2para", "Triling", "Kenta", "Ful", "Kare", "Yamb"}.Select(Function(r) p & "GD" & r))
            order.AddRange({"1", "2", "3", "4", "5", "6", "Max", "Yamb", "Kare", "Ful", "Kenta", "Triling", "2para", "Min"}.Select(Function(r) p & "DG" & r))
            queues(team) = New Queue(Of String)(order)
        Next
        Dim moves As Integer = 0
        Dim shown As List(Of String) = Dialogs.Answer(
            Sub()
                ' The 230 cap ends the loop if a refused click stops the count from falling.
                Do While mMain.BrPoteza > 0 And moves < 230
                    Dim team As Integer = If(f.pct1.Visible, 1, 2)
                    Dim p As String = If(team = 1, "l", "l1")
                    ' While Dirigovano is set, the team must fill its DR cell marked "D";
                    ' otherwise it takes the next cell from its queue.
                    Dim cell As String = If(mMain.Dirigovano, Rows.Select(Function(r) p & "DR" & r).First(Function(n) Ctl(f, n).Text = "D"), queues(team).Dequeue())
                    ThrowAndChoose(f, team)
                    Click(Ctl(f, cell))
                    moves += 1
                Loop
                ' The game-over handler is run once, directly, after the last entry.
                Tick(f, "tGameOver_Tick")
            End Sub)
        ' Exactly 224 moves means the loop ended because the count reached 0, one accepted entry
        ' per cell.
        Assert.Equal(224, moves)
        For Each p As String In {"l", "l1"}
            For Each c As String In {"D", "S", "GD", "DG", "G", "R", "N", "DR"}
                Assert.All(Rows, Sub(r) Assert.NotEqual("", Ctl(f, p & c & r).Text))
            Next
        Next
        Dim t1 As Integer = CInt(f.lZBIR.Text), t2 As Integer = CInt(f.l1ZBIR.Text)
        Dim winner As String = If(t1 > t2, "Pobednici su Ana i Bora!", If(t2 > t1, "Pobednici su Ceca i Dule!", "Nerešeno je!"))
        Assert.Equal(winner, shown(0))
        Assert.Contains("Ana i Bora - " & t1 & " je jedan od najboljih rezultata!", shown)
        Assert.Contains("Ceca i Dule - " & t2 & " je jedan od najboljih rezultata!", shown)
        ' The higher total takes slot 1 and the lower takes slot 2.
        Assert.Equal(Math.Max(t1, t2), CInt(IxriDor.My.Settings("Naj4_1rez")))
        Assert.Equal(Math.Min(t1, t2), CInt(IxriDor.My.Settings("Naj4_2rez")))
        Assert.Contains(Application.OpenForms.Cast(Of Form)(), Function(x) TypeOf x Is fHigh)
        ' ToList copies the open high-score forms first, because closing one changes
        ' Application.OpenForms while it is being walked.
        For Each h As Form In Application.OpenForms.OfType(Of fHigh)().ToList()
            h.Close()
        Next
        CloseGame(f)
    End Sub
End Class
