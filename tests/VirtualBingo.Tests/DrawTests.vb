Imports System.IO
Imports System.Linq

Public Class DrawTests

    ''' <summary>
    ''' Reads the exclusion file the program writes under cDataPath, one entry per line.
    ''' </summary>
    Private Function ExclusionFile() As String()
        Return File.ReadAllLines(cDataPath & "Exclusions.txt")
    End Function

    <Fact>
    Public Sub SingleNumberDrawAnimatesTheRangeAndLogsTheWinner()
        FreshStart()
        ' A range of 10 to 12 should give a bin of three balls, one per number.
        lMinNumber = 10
        lMaxNumber = 12
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Dim oBin As BallBin = CType(frm.pnlMain.Controls(0), BallBin)
            Dim iWinner As Integer = Draw(Sub() ClickTool(frm.stb, frm.tDraw.Text))
            Assert.InRange(iWinner, 10, 12)
            Assert.Equal(3, oBin.BallCount)
            ' Each draw appends a log line naming the game type.
            Assert.Contains("Type: Single Number Drawing", LogLines().Last())
            ' After the animation ends, both the toolbar tool and the menu item are enabled again.
            Assert.True(frm.tDraw.Enabled And frm.miDrawNext.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub DuplicatesAllowedDrawsTheSameNumberAgainAndSkipsExclusions()
        FreshStart()
        ' With 1 excluded and duplicates allowed by default, 2 is the only number that can come
        ' up, so it comes up on both draws.
        lMinNumber = 1
        lMaxNumber = 2
        aExclusionList.Add(1)
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Assert.Equal(2, Draw(Sub() frm.miDrawNext.PerformClick()))
            Assert.Equal(2, Draw(Sub() frm.miDrawNext.PerformClick()))
            Assert.True(frm.tDraw.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub RemovedForThisGameEndsOnTheLastBall()
        FreshStart()
        lMinNumber = 1
        lMaxNumber = 2
        bRemoveDrawnNumbers = True
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Dim iFirst As Integer = Draw(Sub() frm.miDrawNext.PerformClick())
            Assert.True(frm.tDraw.Enabled)
            ' With drawn numbers removed, the second draw gets the other number: 3 - 1 = 2, or 3 -
            ' 2 = 1.
            Assert.Equal(3 - iFirst, Draw(Sub() frm.miDrawNext.PerformClick()))
            ' Once no number is left, both draw commands are disabled.
            Assert.False(frm.tDraw.Enabled Or frm.miDrawNext.Enabled)
            ' Removal for this game alone writes nothing to the exclusion file.
            Assert.Empty(ExclusionFile())
        End Using
    End Sub

    <Fact>
    Public Sub PermanentExclusionIsSavedAndLeavesNoNumbersForTheNextGame()
        FreshStart()
        lMinNumber = 1
        lMaxNumber = 2
        bRemoveDrawnNumbers = True
        bPermanentExclude = True
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Draw(Sub() frm.miDrawNext.PerformClick())
            Draw(Sub() frm.miDrawNext.PerformClick())
            ' Both drawn numbers are appended to the file in the order drawn, so they are sorted
            ' before comparing.
            Assert.Equal({"1", "2"}, ExclusionFile().OrderBy(Function(s) s))
            frm.miNewGame.PerformClick()
            ' The new game starts with both numbers excluded, so Draw reports "No Numbers
            ' Remaining" instead of drawing, and leaves only New Game and Administration enabled.
            frm.miDrawNext.PerformClick()
            WaitFor(Function() oDialogs.Captions.Contains("No Numbers Remaining"))
            Assert.False(frm.tDraw.Enabled)
            Assert.True(frm.tNewGame.Enabled And frm.tAdministration.Enabled)
        End Using
        aExclusionList.Clear()
        ' Reloading settings fills aExclusionList from the file again, which shows the exclusion
        ' outlasts the game.
        Assert.True(LoadSettings())
        Assert.Equal(New Object() {1, 2}, aExclusionList.ToArray().OrderBy(Function(o) o))
    End Sub

    <Fact>
    Public Sub BingoDrawTurnsTheNumberYellowOnTheCallerBoard()
        FreshStart()
        ' Game type 1 is Bingo, as the logged "Type: Bingo" confirms, so numbers run from 1 to 75
        ' and the caller board is used.
        iGameType = 1
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Dim oBoard As CallerBoard = CType(frm.pnlCallerBoard.Controls(0), CallerBoard)
            Dim iFirst As Integer = Draw(Sub() ClickTool(frm.stb, frm.tDraw.Text))
            Dim iSecond As Integer = Draw(Sub() ClickTool(frm.stb, frm.tDraw.Text))
            Assert.InRange(iFirst, 1, 75)
            Assert.NotEqual(iFirst, iSecond)
            Assert.Contains("Type: Bingo", LogLines().Last())
            ' Number n is at index n - 1. The earlier draw is left at status 2 and the latest draw
            ' is at status 1.
            Assert.Equal(2, BoardStatus(oBoard)(iFirst - 1))
            Assert.Equal(1, BoardStatus(oBoard)(iSecond - 1))
        End Using
    End Sub

    <Fact>
    Public Sub BingoDrawsEverySeventyFiveOnceThenDisablesDraw()
        FreshStart()
        iGameType = 1
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Dim aDrawn As New List(Of Integer)
            ' Seventy-five draws give each of 1 to 75 exactly once, so Bingo never repeats a
            ' number within a game.
            For i As Integer = 1 To 75
                aDrawn.Add(Draw(Sub() frm.miDrawNext.PerformClick()))
            Next
            Assert.Equal(Enumerable.Range(1, 75), aDrawn.OrderBy(Function(n) n))
            Assert.False(frm.tDraw.Enabled Or frm.miDrawNext.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' The sounds call WINMM.DLL, which Linux lacks: a draw with every sound on still completes.
    ''' </summary>
    <Fact>
    Public Sub DrawWithSoundsOnCompletesWhereTheSoundApiIsMissing()
        FreshStart()
        bSound = True
        bWinningSound = True
        bSingleSound = True
        ' A short drawing time keeps the animation brief while every sound path is taken.
        lDrawingTime = 3
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            Draw(Sub() frm.miDrawNext.PerformClick())
            Assert.True(frm.tDraw.Enabled And frm.miDrawNext.Enabled)
        End Using
    End Sub

    ''' <summary>
    ''' Reads the caller board's private aBallStatus array through reflection. 0 is undrawn, 1 is
    ''' the latest draw and 2 is an earlier draw.
    ''' </summary>
    Friend Shared Function BoardStatus(ByVal Board As CallerBoard) As Integer()
        Return CType(GetType(CallerBoard).GetField("aBallStatus", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Board), Integer())
    End Function
End Class
