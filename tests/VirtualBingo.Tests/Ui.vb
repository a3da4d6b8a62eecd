Imports System.IO
Imports System.Linq
Imports Microsoft.Win32

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' What the tests share: a first start of the program's settings, a message pump, clicks on the
''' toolbar, the draw log and links, and the dialogs that the program opens.
''' </summary>
Friend Module Ui
    Public Const cKey As String = "Software\WELMETIA\VirtualBingo"

    ''' <summary>
    ''' Removes the registry key and empties the exclusion list, then loads as modMain.Main does;
    ''' with ShortDraws, draws take a moment and new games are not confirmed.
    ''' </summary>
    Public Sub FreshStart(Optional ByVal ShortDraws As Boolean = True)
        Registry.LocalMachine.DeleteSubKeyTree(cKey, False)
        File.WriteAllText(cDataPath & "Exclusions.txt", "")
        aExclusionList.Clear()
        CheckActivation()
        Assert.True(LoadSettings())
        If Not ShortDraws Then Return
        lDrawingTime = 1
        lBingoDrawingTime = 0
        bConfirmNewGame = False
    End Sub

    ''' <summary>
    ''' Shows the main window, closing the About box that it opens while not activated.
    ''' </summary>
    Public Function OpenMain() As frmMain
        Dim frm As New frmMain
        Using New Dialogs(DialogResult.OK)
            frm.Show()
        End Using
        Return frm
    End Function

    Public Sub WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 30)
        Dim dEnd As Date = Now.AddSeconds(Seconds)
        Do Until Condition()
            Assert.True(Now < dEnd, "Timed out")
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub

    Public Sub Pause(ByVal Milliseconds As Integer)
        Dim dEnd As Date = Now.AddMilliseconds(Milliseconds)
        WaitFor(Function() Now >= dEnd)
    End Sub

    ''' <summary>
    ''' Clicks the toolbar item with this text, on the strip or in a drop-down, as a user would.
    ''' </summary>
    Public Sub ClickTool(ByVal Bar As ToolStrip, ByVal Text As String)
        Dim aItems = Bar.Items.Cast(Of ToolStripItem)()
        aItems = aItems.Concat(aItems.OfType(Of ToolStripDropDownItem).SelectMany(Function(d) d.DropDownItems.Cast(Of ToolStripItem)()))
        aItems.First(Function(i) i.Text = Text).PerformClick()
    End Sub

    Public Function LogLines() As String()
        Dim sFile As String = Application.StartupPath & "/Logs/" & Now.Year & "-" & Now.Month & "-" & Now.Day & ".txt"
        Return If(File.Exists(sFile), File.ReadAllLines(sFile), New String() {})
    End Function

    ''' <summary>
    ''' Runs Click, waits for the draw to be logged and returns its winning number.
    ''' </summary>
    Public Function Draw(ByVal Click As Action) As Integer
        Dim iLines As Integer = LogLines().Length
        Click()
        WaitFor(Function() LogLines().Length > iLines)
        Return CInt(LogLines().Last().Split(":"c).Last())
    End Function

    Public Sub ClickLink(ByVal Link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) _
            .Invoke(Link, New Object() {New LinkLabelLinkClickedEventArgs(Link.Links(0))})
    End Sub
End Module

''' <summary>
''' While it lives, each modal dialog that the program opens is handed once to Answer and closed
''' with the result it returns (None leaves it to close itself); Captions lists them in order,
''' Messages the texts of the message boxes among them (Mono's MessageBoxForm keeps it in msgbox_text).
''' </summary>
Friend Class Dialogs
    Implements IDisposable

    Public ReadOnly Captions As New List(Of String)
    Public ReadOnly Messages As New List(Of String)
    Private ReadOnly mAnswer As Func(Of Form, DialogResult)
    Private ReadOnly aHandled As New List(Of Form)
    Private WithEvents tmrWatch As New Timer With {.Interval = 50}

    Public Sub New(ByVal Answer As Func(Of Form, DialogResult))
        mAnswer = Answer
        tmrWatch.Start()
    End Sub

    Public Sub New(ByVal Result As DialogResult)
        Me.New(Function(f) Result)
    End Sub

    ''' <summary>
    ''' Types Text into the dialog's text box, as for InputBox, and presses OK.
    ''' </summary>
    Public Shared Function Typed(ByVal f As Form, ByVal Text As String) As DialogResult
        f.Controls.OfType(Of TextBox)().First().Text = Text
        Return DialogResult.OK
    End Function

    Private Sub tmrWatch_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles tmrWatch.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form)().ToArray()
            If f.Modal AndAlso f.Visible AndAlso Not aHandled.Contains(f) Then
                aHandled.Add(f)
                Captions.Add(f.Text)
                Dim oText As Reflection.FieldInfo = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                If oText IsNot Nothing Then Messages.Add(CStr(oText.GetValue(f)))
                Dim iResult As DialogResult = mAnswer(f)
                If iResult <> DialogResult.None Then f.DialogResult = iResult
            End If
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        tmrWatch.Dispose()
    End Sub
End Class
