Imports System.IO
Imports System.Linq
Imports Microsoft.Win32

Public Class MainWindowTests

    ''' <summary>
    ''' Runs modMain.Main as the program starts, doing Steps once the main window has shown.
    ''' </summary>
    Private Function RunMain(ByVal Steps As Action(Of frmMain), ByVal Answer As Func(Of Form, DialogResult)) As Dialogs
        ' Created before Main so that dialogs shown during start-up, such as About, are answered
        ' too.
        Dim oDialogs As New Dialogs(Answer)
        Using tmrSteps As New Timer With {.Interval = 20}
            ' The main form is created inside Main, so there is nothing to hook beforehand. The
            ' timer polls until modMain.frmMain exists, then stops so the Shown handler is added
            ' once.
            AddHandler tmrSteps.Tick, Sub()
                                          If modMain.frmMain IsNot Nothing Then
                                              tmrSteps.Stop()
                                              ' BeginInvoke queues Steps on the form's thread, to
                                              ' run after the Shown handlers have returned rather
                                              ' than inside them.
                                              AddHandler modMain.frmMain.Shown, Sub(frm, e) CType(frm, frmMain).BeginInvoke(Steps, frm)
                                          End If
                                      End Sub
            tmrSteps.Start()
            modMain.Main()
        End Using
        ' Disposed before returning, but the recorded Captions and Messages are still read by the
        ' callers.
        oDialogs.Dispose()
        Return oDialogs
    End Function

    <Fact>
    Public Sub StartWritesDefaultsShowsMenuToolbarAndAbout()
        FreshStart()
        ' Removing the whole settings key after FreshStart makes this start write every default
        ' value.
        Registry.LocalMachine.DeleteSubKeyTree(cKey, False)
        Dim bPopup, bMenu, bToolbar As Boolean
        Dim oDialogs As Dialogs = RunMain(Sub(frm)
                                              bMenu = frm.Menu Is frm.mnuMainMenu And frm.mnuFile.Visible
                                              bToolbar = frm.stb.Visible And frm.tDraw.Enabled
                                              frm.miExit.PerformClick()
                                          End Sub,
                                          Function(f)
                                              ' The About box with the activation reminder appears
                                              ' on its own at start-up, without any click.
                                              If TypeOf f Is frmAbout Then bPopup = CType(f, frmAbout).lblPopup.Visible
                                              Return DialogResult.OK
                                          End Function)
        Assert.Equal({"About..."}, oDialogs.Captions)
        Assert.True(bPopup And bMenu And bToolbar)
        Dim rKey As RegistryKey = Registry.LocalMachine.OpenSubKey(cKey)
        ' The defaults written: code NOTACTIVATED, P1 the hash of "NoneSet", P3 a maximum of 1800,
        ' and P21 an auto-draw delay of 5.
        Assert.Equal("NOTACTIVATED", rKey.GetValue("ActivationCode"))
        Assert.Equal(HashPassword("NoneSet"), rKey.GetValue("P1"))
        Assert.Equal(1800, CInt(rKey.GetValue("P3")))
        Assert.Equal(5, CInt(rKey.GetValue("P21")))
    End Sub

    <Fact>
    Public Sub StartShowsTheRegistryErrorWhereTheSettingsCannotBeWritten()
        FreshStart()
        ' A file where the WELMETIA key's folder belongs keeps Mono from creating the key, as a
        ' hive without write rights does; root passes any file mode.
        Registry.LocalMachine.DeleteSubKeyTree("Software\WELMETIA", False)
        ' MONO_REGISTRY_PATH overrides where Mono keeps its registry files, with
        ' /etc/mono/registry used when it is unset.
        Dim sBlocked As String = If(Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH"), "/etc/mono/registry") & "/LocalMachine/software/welmetia"
        File.WriteAllText(sBlocked, "")
        Try
            Dim oDialogs As Dialogs = RunMain(Sub(frm) frm.Close(), Function(f) DialogResult.OK)
            ' Exactly one message is expected: the registry error. The window then closes at once.
            Assert.Equal(1, oDialogs.Messages.Count)
            Assert.StartsWith("There has been an error reading the registry data", oDialogs.Messages(0))
        Finally
            File.Delete(sBlocked)
        End Try
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindowAndSavesTheGameType()
        FreshStart()
        Dim oMain As frmMain = Nothing
        RunMain(Sub(frm)
                    ' The form is kept so the test can check, after Main returns, that Exit
                    ' disposed it.
                    oMain = frm
                    frm.miTypeBingo.PerformClick()
                    ClickTool(frm.stb, frm.tExit.Text)
                End Sub,
                Function(f) DialogResult.Yes)
        ' Answering Yes lets Exit close the window, and the Bingo type chosen before it is stored
        ' as 1 in P10.
        Assert.True(oMain.IsDisposed)
        Assert.Equal(1, CInt(Registry.LocalMachine.OpenSubKey(cKey).GetValue("P10")))
    End Sub

    <Fact>
    Public Sub NewGameAsksFirstAndRebuildsTheBin()
        FreshStart()
        ' With confirmation on, both the toolbar tool and the menu item ask "Confirm New Game"
        ' first.
        bConfirmNewGame = True
        Using frm As frmMain = OpenMain()
            Dim oBin As Control = frm.pnlMain.Controls(0)
            Dim iGames As Integer = iGameNumber
            Using oDialogs As New Dialogs(DialogResult.No)
                ClickTool(frm.stb, frm.tNewGame.Text)
                Assert.Equal({"Confirm New Game"}, oDialogs.Captions)
            End Using
            ' Answering No leaves the same bin control in place. Yes replaces it and adds one to
            ' iGameNumber.
            Assert.Same(oBin, frm.pnlMain.Controls(0))
            Using New Dialogs(DialogResult.Yes)
                frm.miNewGame.PerformClick()
            End Using
            Assert.NotSame(oBin, frm.pnlMain.Controls(0))
            Assert.Equal(iGames + 1, iGameNumber)
        End Using
    End Sub

    <Fact>
    Public Sub GameTypeChangeIsConfirmedOrTheChecksGoBack()
        FreshStart()
        bConfirmNewGame = True
        Using frm As frmMain = OpenMain()
            ' Declining the change keeps type 0 and puts both the toolbar and menu checks back on
            ' single-number drawing.
            Using New Dialogs(DialogResult.No)
                ClickTool(frm.stb, frm.chkBingo.Text)
            End Using
            Assert.Equal(0, iGameType)
            Assert.True(frm.chkSingleNumberDrawing.Checked And frm.miTypeRandomNumber.Checked)
            Assert.False(frm.chkBingo.Checked Or frm.miTypeBingo.Checked)
            Using New Dialogs(DialogResult.Yes)
                ClickTool(frm.stb, frm.chkBingo.Text)
            End Using
            ' Accepting sets type 1, checks Bingo in both places and shows the caller board.
            Assert.Equal(1, iGameType)
            Assert.True(frm.chkBingo.Checked And frm.miTypeBingo.Checked And frm.pnlCallerBoard.Visible)
            Assert.False(frm.chkSingleNumberDrawing.Checked)
        End Using
    End Sub

    <Fact>
    Public Sub AutoDrawCountsDownDrawsAgainAndStopsOnAnotherCommand()
        FreshStart()
        bAutoDraw = True
        lAutoDrawDelay = 1
        Using oDialogs As New Dialogs(DialogResult.OK), frm As frmMain = OpenMain()
            ' The line count before the first draw, so that iLines + 2 means the manual draw plus
            ' one automatic draw.
            Dim iLines As Integer = LogLines().Length
            Draw(Sub() ClickTool(frm.stb, frm.tDraw.Text))
            Assert.True(frm.ppAutoDraw.Visible)
            Dim aCountdown As New List(Of Integer)
            ' Each distinct countdown value is recorded while the panel is visible, until the
            ' automatic draw adds its line.
            WaitFor(Function()
                        If LogLines().Length = iLines + 2 Then Return True
                        If frm.ppAutoDraw.Visible AndAlso Not aCountdown.Contains(frm.ppAutoDraw.Value) Then aCountdown.Add(frm.ppAutoDraw.Value)
                        Return False
                    End Function)
            ' The panel rises a tenth a tick; the tenth tick hides it and draws, so the last value seen
            ' is 90 (80 where a busy machine lets two ticks pass at once).
            Assert.Equal(aCountdown.OrderBy(Function(v) v), aCountdown)
            Assert.InRange(aCountdown.Last(), 80, 90)
            ' Any other command, here New Game, must hide the countdown and cancel it.
            ClickTool(frm.stb, frm.tNewGame.Text)
            Assert.False(frm.ppAutoDraw.Visible)
            ' After the pause the log still has only two new lines, so the cancelled countdown did
            ' not draw.
            Pause(1500)
            Assert.Equal(iLines + 2, LogLines().Length)
        End Using
    End Sub

    <Fact>
    Public Sub ViewTogglesMenuToolbarFullScreenAndTitleBar()
        FreshStart()
        Using frm As frmMain = OpenMain()
            ' Each View item toggles twice, and the test checks that the second click restores
            ' both the element and its check mark.
            frm.miViewMenu.PerformClick()
            Assert.False(frm.mnuFile.Visible Or frm.miViewMenu.Checked)
            frm.miViewMenu.PerformClick()
            Assert.True(frm.mnuHelp.Visible And frm.miViewMenu.Checked)
            frm.miViewToolbar.PerformClick()
            Assert.False(frm.stb.Visible Or frm.miViewToolbar.Checked)
            frm.miViewToolbar.PerformClick()
            Assert.True(frm.stb.Visible)
            frm.miFullScreen.PerformClick()
            Assert.False(frm.stb.Visible Or frm.mnuFile.Visible)
            frm.miFullScreen.PerformClick()
            Assert.True(frm.stb.Visible And frm.mnuFile.Visible)
            ' Turning the title bar option on changes the border to FixedSingle and checks the
            ' item.
            frm.miTitleBar.PerformClick()
            Assert.Equal(FormBorderStyle.FixedSingle, frm.FormBorderStyle)
            Assert.True(frm.miTitleBar.Checked)
        End Using
    End Sub

    ''' <summary>
    ''' Mono 6.6 and later cannot hand a file to the desktop's viewer (Process.Start of a file that
    ''' is not a program fails), so there the guide brings the program's "unable" message; a script
    ''' put in the guide's place writes down the path it was started as.
    ''' </summary>
    <Fact>
    Public Sub UsersGuideStartsThePdfBesideTheProgramOrSaysItCannot()
        FreshStart()
        Dim sGuide As String = Path.Combine(Application.StartupPath, "VirtualBingo_UserGuide.pdf")
        ' GetTempFileName creates an empty file, so the wait below passes only once the script has
        ' written to it.
        Dim sStarted As String = Path.GetTempFileName()
        Using frm As frmMain = OpenMain(), oDialogs As New Dialogs(DialogResult.OK)
            ' With the real PDF in place, the guide can only give its "unable" message.
            ClickTool(frm.stb, frm.tUsersGuide.Text)
            Assert.StartsWith("Sorry, we are unable to open the User's Guide.", oDialogs.Messages.Single())
            File.Move(sGuide, sGuide & ".bak")
            Try
                ' The script writes $0, the path it was started as, into the temp file.
                File.WriteAllText(sGuide, "#!/bin/sh" & vbLf & "echo ""$0"" > " & sStarted & vbLf)
                ' Made executable so that Process.Start can run the file directly as a program.
                Process.Start("chmod", "+x " & sGuide).WaitForExit()
                ClickTool(frm.stb, frm.tUsersGuide.Text)
                ' The script runs in its own process, so the test polls until the output appears.
                WaitFor(Function() File.ReadAllText(sStarted) <> "")
            Finally
                File.Delete(sGuide)
                File.Move(sGuide & ".bak", sGuide)
            End Try
            ' The program started the guide from the program's own folder, and this time no second
            ' message was shown.
            Assert.Equal(sGuide, File.ReadAllText(sStarted).Trim())
            Assert.Single(oDialogs.Messages)
        End Using
    End Sub
End Class
