Imports System.IO
Imports System.Linq

Public Class RulesTests

    <Fact>
    Public Sub BingoNumbersTakeTheLetterOfTheirColumn()
        Assert.Equal({"B1", "B15", "I16", "N45", "G46", "O75"}, {1, 15, 16, 45, 46, 75}.Select(Function(n) GetBingoNumber(n)))
    End Sub

    <Fact>
    Public Sub RandomNumbersStayWithinBothBoundsAndReachThem()
        Dim aSeen As New HashSet(Of Integer)
        ' Two thousand calls make it near certain that each of the four values shows up, so both
        ' bounds are proved inclusive.
        For i As Integer = 1 To 2000
            aSeen.Add(GetRandomNumber(3, 6))
        Next
        Assert.Equal({3, 4, 5, 6}, aSeen.OrderBy(Function(n) n))
    End Sub

    <Fact>
    Public Sub CallerBoardNumberOutOfRangeOnlyTurnsTheLatestWhite()
        Using oBoard As New CallerBoard(New Size(800, 300))
            oBoard.UpdateBoard(5)
            ' 0 is not on the board. It only moves 5 from latest (1) to earlier (2) and marks
            ' nothing as latest.
            oBoard.UpdateBoard(0)
            Assert.Equal({2}, DrawTests.BoardStatus(oBoard).Where(Function(s) s <> 0))
        End Using
    End Sub

    <Fact>
    Public Sub LogEntryAppendsGameTypeSequenceAndWinner()
        iGameType = 1
        iGameNumber = 4
        lDrawNumber = 9
        ' The appended line uses the current game number, type and sequence, plus the text passed
        ' in.
        LogEntry("O70")
        Assert.EndsWith("Game #: 4, Type: Bingo, Sequence #: 9, Winning #: O70", LogLines().Last())
    End Sub

    <Fact>
    Public Sub ExclusionListLoadsUpToTheFirstNonNumberAppendsAndSaves()
        FreshStart()
        File.WriteAllLines(cDataPath & "Exclusions.txt", {"4", "9", "end", "12"})
        ' Loading stops at "end", so 12 after it is ignored.
        Assert.True(LoadSettings())
        Assert.Equal(New Object() {4, 9}, aExclusionList.ToArray())
        ' Appending adds 20 to the end of the file as it stands, bad line included.
        AppendExclusionList(20)
        Assert.Equal({"4", "9", "end", "12", "20"}, File.ReadAllLines(cDataPath & "Exclusions.txt"))
        ' Saving rewrites the file from the list in memory and keeps the previous contents as
        ' Exclusions.old.
        Assert.True(SaveExclusionList())
        Assert.Equal({"4", "9", "20"}, File.ReadAllLines(cDataPath & "Exclusions.txt"))
        Assert.Equal({"4", "9", "end", "12", "20"}, File.ReadAllLines(cDataPath & "Exclusions.old"))
    End Sub

    <Fact>
    Public Sub LaterStartKeepsTheStoredSettings()
        FreshStart()
        lMaxNumber = 333
        SaveSettings()
        CheckActivation()
        Assert.True(LoadSettings())
        Assert.Equal(333, lMaxNumber)
    End Sub
End Class
