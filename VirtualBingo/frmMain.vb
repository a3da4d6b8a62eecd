' Runs a number-drawing window that plays either a plain random-number draw (game type 0) or bingo
' (game type 1) with a caller board above the ball bin. Toolbar and menu handlers first call
' StopAutoDraw, then NewGame, DrawNext, ChangeGameType or a dialog. DrawNext disables the game
' controls and asks the current bin for a number. The bin answers through its DrawingComplete or
' NoNumbers event, which turns the controls back on, logs the result and may restart the auto-draw
' timer. NewGame tears down and rebuilds the bin and board whenever the game or its type changes.
Imports Xceed.SmartUI
Imports System.Drawing.Color

Public Class frmMain

#Region "private variables"
    Dim frmAdministration As frmAdministration
    Dim frmAbout As frmAbout
    Dim bInvalid As Boolean = False
    Dim iTickCount As Integer = 0
    ''' <summary>
    ''' At most one game's bin and board are live at a time; NewGame disposes and clears these
    ''' WithEvents references before building new ones, so stale bins stop raising events here.
    ''' </summary>
    Private WithEvents oBB As BallBin
    Private WithEvents oBBB As BingoBallBin
    ''' <summary>
    ''' Only created for bingo games; in number-drawing games it stays Nothing, which is why
    ''' DrawingComplete updates it only when iGameType is 1.
    ''' </summary>
    Private WithEvents oCallerBoard As CallerBoard
#End Region

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        ' Double buffering with all painting done in WM_PAINT and user painting cuts flicker while
        ' balls and the board redraw.
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
    End Sub

    Private Sub tAdministration_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles tAdministration.Click
        StopAutoDraw()
        ShowAdmin()
    End Sub

    Private Sub tHide_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles tHide.Click
        ShowHideBoth()
    End Sub

    Private Sub tUsersGuide_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles tUsersGuide.Click
        StopAutoDraw()
        ShowHelp()
    End Sub

    Private Sub tExit_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles tExit.Click
        StopAutoDraw()
        ExitApp()
    End Sub

    Private Sub chkBingo_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles chkBingo.Click
        StopAutoDraw()
        ChangeGameType(1)
    End Sub

    Private Sub chkSingleNumberDrawing_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles chkSingleNumberDrawing.Click
        StopAutoDraw()
        ChangeGameType(0)
    End Sub

    Private Sub tNewGame_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles tNewGame.Click
        StopAutoDraw()
        NewGame()
    End Sub

    Private Sub tDraw_Click(ByVal sender As Object, ByVal e As Xceed.SmartUI.SmartItemClickEventArgs) Handles tDraw.Click
        StopAutoDraw()
        DrawNext()
    End Sub

    Private Sub tmrAutoDraw_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrAutoDraw.Tick
        iTickCount += 1
        ' Maps ticks onto a 0–100 progress value, e.g. with a 5 second delay, tick 10 gives
        ' 100*1000/5000 = 20, and tick 50 gives exactly 100.
        ppAutoDraw.Value = CInt((100 * (iTickCount * 100)) / (lAutoDrawDelay * 1000))
        ' The threshold is delay*10 ticks (50 for a 5 second delay), so the bar reaches 100 on the
        ' same tick that triggers the draw.
        If iTickCount >= (lAutoDrawDelay * 10) Then
            iTickCount = 0
            StopAutoDraw()
            DrawNext()
        End If
    End Sub

    Private Sub frmMain_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyUp
        ' F3 works only while New Game is enabled, which DrawNext prevents until the current draw
        ' finishes; NewGame(False) still asks for confirmation when that is turned on.
        If e.KeyCode = Keys.F3 And tNewGame.Enabled Then
            tmrAutoDraw.Stop()
            NewGame(False)
        End If
    End Sub

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Forcing the change builds the first game without a prompt and sets the type checkmarks
        ' to match the stored game type.
        ChangeGameType(iGameType, True)

        miViewToolbar.Checked = stb.Visible
        miViewMenu.Checked = True
        ShowAboutIfNotActivated()
    End Sub

    Private Sub NewGame(Optional ByVal ForceNew As Boolean = False)
        Dim BingoSize As Drawing.Size
        ' Callers pass ForceNew when they have already confirmed, such as ChangeGameType, or when
        ' a bin must exist, such as DrawNext, so the prompt is not shown twice.
        If Not ForceNew And bConfirmNewGame Then
            Dim iResult As MsgBoxResult
            iResult = MsgBox(cConfirmNewGamePrompt, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirm New Game")
            If Not iResult = MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        Dim GameSize As Drawing.Size
        ' Dispose of the old bins and board and drop them before rebuilding, so their handles and
        ' stale event sources are released along with the cleared panels.
        If oBB IsNot Nothing Then oBB.Dispose()
        If oBBB IsNot Nothing Then oBBB.Dispose()
        If oCallerBoard IsNot Nothing Then oCallerBoard.Dispose()
        oBB = Nothing
        oBBB = Nothing
        oCallerBoard = Nothing
        pnlMain.Controls.Clear()
        pnlCallerBoard.Controls.Clear()
        ' Panels must be re-laid out before sizing the new bin, because the bin takes its size
        ' from pnlMain's height and width.
        UpdatePanelPositions()
        tDraw.Enabled = True
        miDrawNext.Enabled = True
        If iGameType = 0 Then
            'number drawing
            pnlCallerBoard.Visible = False
            ' The ball bin is given the panel height less 26 pixels and the full panel width.
            GameSize.Height = pnlMain.Height - 26
            GameSize.Width = pnlMain.Width
            oBB = New BallBin(GameSize)
            pnlMain.Controls.Add(oBB)

        Else
            'bingo drawing
            pnlCallerBoard.Visible = True
            ' The caller board is sized to its panel, which UpdatePanelPositions has just set as a
            ' share of the form height.
            oCallerBoard = New CallerBoard(pnlCallerBoard.Size)
            pnlCallerBoard.Controls.Add(oCallerBoard)
            BingoSize.Height = pnlMain.Height - 26
            BingoSize.Width = pnlMain.Width
            oBBB = New BingoBallBin(BingoSize)
            pnlMain.Controls.Add(oBBB)
            oCallerBoard.Refresh()
        End If
        iGameNumber += 1
    End Sub

    Private Sub UpdatePanelPositions()
        If iGameType = 0 Then
            pnlMain.Width = Me.Width
            pnlMain.Left = 0
            pnlMain.Height = Me.Height
            pnlMain.Top = 0
        Else
            'Put CallerBoard panel in the upper left
            pnlCallerBoard.Height = CInt(iCallerBoardHeightPercent / 100 * Me.Height)

            pnlMain.Width = Me.Width
            pnlMain.Left = 0
            pnlMain.Top = pnlCallerBoard.Height
            pnlMain.Height = Me.Height - pnlCallerBoard.Height
        End If
    End Sub

    Private Sub ChangeGameType(ByVal GameType As Integer, Optional ByVal ForceNew As Boolean = False)
        Dim bChange As Boolean = False
        If ForceNew Then
            bChange = True
        Else
            If bConfirmNewGame Then
                Dim iResult As MsgBoxResult
                iResult = MsgBox(cConfirmNewGamePrompt, MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "Confirm New Game")
                ' Declining leaves bChange False, so the game and its type stay as they were.
                If iResult = MsgBoxResult.Yes Then bChange = True
            Else
                bChange = True
            End If
        End If
        If bChange Then
            iGameType = GameType
            NewGame(True)
        End If
        ' Runs whether or not the type changed, so if the user declines, the toolbar and menu
        ' checks are reset to the current type after the click has toggled them.
        Select Case iGameType
            Case 0
                chkSingleNumberDrawing.Checked = True
                miTypeRandomNumber.Checked = True
                chkBingo.Checked = False
                miTypeBingo.Checked = False
            Case 1
                chkSingleNumberDrawing.Checked = False
                miTypeRandomNumber.Checked = False
                chkBingo.Checked = True
                miTypeBingo.Checked = True
        End Select
    End Sub

    ''' <summary>
    ''' Shared handler for both bin types; it undoes the control lock DrawNext applied and decides
    ''' whether another draw is possible.
    ''' </summary>
    Private Sub DrawingComplete(ByRef WinningNumber As Integer, ByRef LastBall As Boolean) Handles oBBB.DrawingComplete, oBB.DrawingComplete
        lDrawNumber += 1
        ' The draw counter wraps back to 1 instead of overflowing.
        If lDrawNumber >= Int32.MaxValue Then lDrawNumber = 1
        LogEntry(CStr(WinningNumber))
        bSingleSoundPlayed = False
        If bWinningSound Then PlayWinningSound()
        ' After the last ball only the draw commands stay disabled; every other command is
        ' re-enabled below.
        If LastBall Then
            tDraw.Enabled = False
            miDrawNext.Enabled = False
        Else
            tDraw.Enabled = True
            miDrawNext.Enabled = True
        End If
        If iGameType = 1 Then
            oCallerBoard.UpdateBoard(WinningNumber)
        End If
        tAdministration.Enabled = True
        miPreferences.Enabled = True
        tNewGame.Enabled = True
        miNewGame.Enabled = True
        tGameType.Enabled = True
        miTypeBingo.Enabled = True
        miTypeRandomNumber.Enabled = True
        ' Unless the product is activated, the About box appears on every third draw and on every
        ' draw after the fifteenth.
        If lDrawNumber Mod 3 = 0 Or lDrawNumber > 15 Then
            ShowAboutIfNotActivated()
        End If
        If Not LastBall Then
            If bAutoDraw Then
                iTickCount = 0
                ppAutoDraw.Visible = True
                ' Auto-draw restarts the countdown from zero after each completed draw, and stops
                ' after the last ball.
                tmrAutoDraw.Start()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Raised by either bin when exclusions leave nothing to draw; it re-enables everything except
    ''' drawing and explains why.
    ''' </summary>
    Private Sub NoNumbers() Handles oBB.NoNumbers, oBBB.NoNumbers
        tDraw.Enabled = False
        miDrawNext.Enabled = False
        tAdministration.Enabled = True
        miPreferences.Enabled = True
        tNewGame.Enabled = True
        miNewGame.Enabled = True
        tGameType.Enabled = True
        miTypeBingo.Enabled = True
        miTypeRandomNumber.Enabled = True
        MsgBox("All the numbers in the drawing range have been excluded; either change the gaming mode or remove some numbers from the exclusion range.", MsgBoxStyle.Information, "No Numbers Remaining")
    End Sub

    Private Sub ToggleMenu()
        ' Visibility is read from the menu checkmark and inverted, so the checkmark is what holds
        ' this state.
        Dim bVisible As Boolean = miViewMenu.Checked
        bVisible = Not bVisible

        mnuFile.Visible = bVisible
        mnuEdit.Visible = bVisible
        mnuView.Visible = bVisible
        mnuHelp.Visible = bVisible

        miViewMenu.Checked = bVisible
        ' Showing or hiding the menu changes the client area, so the panels are laid out again.
        UpdatePanelPositions()
    End Sub

    Private Sub ToggleToolbar()
        stb.Visible = Not stb.Visible
        miViewToolbar.Checked = stb.Visible
        UpdatePanelPositions()
    End Sub

    Private Sub ToggleTitleBar()
        ' Switches between a borderless window and a fixed single border, keeping the menu check
        ' in step.
        If (Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None) Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.FixedSingle
            miTitleBar.Checked = True
        Else
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
            miTitleBar.Checked = False
        End If
    End Sub

    Private Sub ShowHideBoth()
        ' The shared visibility is kept in this static local, which starts True, so the first call
        ' hides both the menu and the toolbar; it does not read the current checkmarks.
        Static bVisible As Boolean = True
        bVisible = Not bVisible
        stb.Visible = bVisible
        miViewMenu.Checked = bVisible
        miViewToolbar.Checked = bVisible

        mnuFile.Visible = bVisible
        mnuEdit.Visible = bVisible
        mnuView.Visible = bVisible
        mnuHelp.Visible = bVisible
        UpdatePanelPositions()
    End Sub

    Private Sub miFullScreen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miFullScreen.Click
        ShowHideBoth()
    End Sub

    Private Sub miViewToolbar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miViewToolbar.Click
        ToggleToolbar()
    End Sub

    Private Sub miViewMenu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miViewMenu.Click
        ToggleMenu()
    End Sub

    Private Sub miTitleBar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTitleBar.Click
        ToggleTitleBar()
    End Sub

    Private Sub miHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miHelp.Click
        StopAutoDraw()
        ShowHelp()
    End Sub

    Private Sub miProductLicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miProductLicense.Click
        StopAutoDraw()
        ShowActivationForm()
    End Sub

    Private Sub miAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miAbout.Click
        StopAutoDraw()
        ShowAbout()
    End Sub

    Private Sub miPreferences_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miPreferences.Click
        StopAutoDraw()
        ShowAdmin()
    End Sub

    Private Sub miNewGame_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miNewGame.Click
        StopAutoDraw()
        NewGame()
    End Sub

    Private Sub miDrawNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miDrawNext.Click
        StopAutoDraw()
        DrawNext()
    End Sub

    Private Sub miTypeBingo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTypeBingo.Click
        StopAutoDraw()
        ChangeGameType(1)
    End Sub

    Private Sub miTypeRandomNumber_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miTypeRandomNumber.Click
        StopAutoDraw()
        ChangeGameType(0)
    End Sub

    Private Sub miExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles miExit.Click
        StopAutoDraw()
        ExitApp()
    End Sub

    Private Sub DrawNext()
        ' Every game-changing command is disabled until the bin raises DrawingComplete or
        ' NoNumbers, which keeps a second draw or a new game from starting mid-animation.
        tDraw.Enabled = False
        miDrawNext.Enabled = False
        tAdministration.Enabled = False
        miPreferences.Enabled = False
        tNewGame.Enabled = False
        miNewGame.Enabled = False
        tGameType.Enabled = False
        miTypeBingo.Enabled = False
        miTypeRandomNumber.Enabled = False
        If iGameType = 0 Then
            ' Builds a bin on demand without a prompt when none exists yet.
            If IsNothing(oBB) Then
                ' If the oBB is not yet created, create it.
                NewGame(True)
            End If
            oBB.NextNumber()
        Else
            If IsNothing(oBBB) Then
                ' If the oBBB is not yet created, create it.
                NewGame(False)
                oBBB.NextNumber()
            Else
                oBBB.NextNumber()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Every user command calls this first, so a pending auto-draw cannot fire while a dialog is
    ''' open or a game is being replaced.
    ''' </summary>
    Private Sub StopAutoDraw()
        ppAutoDraw.Visible = False
        ppAutoDraw.Value = 0
        ' Repainting here clears the hidden progress bar at once, before the handler goes on to
        ' show a modal dialog.
        Refresh()
        tmrAutoDraw.Stop()
    End Sub

    Private Sub ShowHelp()
        Try
            ' Opens the user's guide from the application folder through the shell's file
            ' association, and any failure falls through to the message below.
            System.Diagnostics.Process.Start(Application.StartupPath & "\VirtualBingo_UserGuide.pdf")
        Catch
            MsgBox("Sorry, we are unable to open the User's Guide.  Please verify you have Adobe Acrobat Reader installed and try to open it manually from the application folder.", MsgBoxStyle.Information)
        End Try
    End Sub

    Private Sub ShowAdmin()
        Dim sPwdHash As String
        ' When the stored hash equals the hash of the "NoneSet" marker, the password prompt is
        ' skipped and the form opens directly.
        If Not sPasswordHash = HashPassword("NoneSet") Then
            sPwdHash = HashPassword(InputBox("Please enter Administrator password:", "Login", ""))
        Else
            sPwdHash = sPasswordHash
        End If
        ' A wrong or cancelled password quietly does nothing.
        If sPwdHash = sPasswordHash Then
            frmAdministration = New frmAdministration
            frmAdministration.ShowDialog()
        End If
    End Sub

    Private Sub ShowLicense()
    End Sub

    Private Sub ShowAbout()
        frmAbout = New frmAbout()
        frmAbout.ShowDialog()
    End Sub

    Private Sub ShowAboutIfNotActivated()
        If Not bActivated Then
            ShowAbout()
        End If
    End Sub

    Private Sub ExitApp()
        ' Disposing the main form closes it.
        Me.Dispose()
    End Sub

End Class
