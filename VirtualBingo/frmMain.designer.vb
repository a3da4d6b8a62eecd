<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.stb = New Xceed.SmartUI.Controls.ToolBar.SmartToolBar(Me.components)
        Me.tGameType = New Xceed.SmartUI.Controls.ToolBar.MenuTool("&Game")
        Me.chkBingo = New Xceed.SmartUI.Controls.MenuBar.CheckMenuItem("Bingo Drawing")
        Me.chkSingleNumberDrawing = New Xceed.SmartUI.Controls.MenuBar.CheckMenuItem("Single Number Drawing")
        Me.tNewGame = New Xceed.SmartUI.Controls.ToolBar.Tool("&New Game")
        Me.tDraw = New Xceed.SmartUI.Controls.ToolBar.Tool("&Draw Next")
        Me.tAdministration = New Xceed.SmartUI.Controls.ToolBar.Tool("&Administration")
        Me.tHide = New Xceed.SmartUI.Controls.ToolBar.Tool("Hide")
        Me.tExit = New Xceed.SmartUI.Controls.ToolBar.Tool("E&xit")
        Me.tUsersGuide = New Xceed.SmartUI.Controls.ToolBar.Tool("&User's Guide")
        Me.pnlMain = New System.Windows.Forms.Panel
        Me.pnlCallerBoard = New System.Windows.Forms.Panel
        Me.mnuMainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.mnuFile = New System.Windows.Forms.MenuItem
        Me.miNewGame = New System.Windows.Forms.MenuItem
        Me.MenuItem2 = New System.Windows.Forms.MenuItem
        Me.miDrawNext = New System.Windows.Forms.MenuItem
        Me.MenuItem16 = New System.Windows.Forms.MenuItem
        Me.miTypeBingo = New System.Windows.Forms.MenuItem
        Me.miTypeRandomNumber = New System.Windows.Forms.MenuItem
        Me.MenuItem14 = New System.Windows.Forms.MenuItem
        Me.miExit = New System.Windows.Forms.MenuItem
        Me.mnuEdit = New System.Windows.Forms.MenuItem
        Me.miPreferences = New System.Windows.Forms.MenuItem
        Me.mnuView = New System.Windows.Forms.MenuItem
        Me.miViewMenu = New System.Windows.Forms.MenuItem
        Me.miViewToolbar = New System.Windows.Forms.MenuItem
        Me.miFullScreen = New System.Windows.Forms.MenuItem
        Me.miTitleBar = New System.Windows.Forms.MenuItem
        Me.mnuHelp = New System.Windows.Forms.MenuItem
        Me.miHelp = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.miProductLicense = New System.Windows.Forms.MenuItem
        Me.MenuItem6 = New System.Windows.Forms.MenuItem
        Me.miAbout = New System.Windows.Forms.MenuItem
        Me.tmrAutoDraw = New System.Windows.Forms.Timer(Me.components)
        Me.ppAutoDraw = New Xceed.SmartUI.Controls.StatusBar.ProgressPanel("Auto Draw:")
        CType(Me.stb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'stb
        '
        Me.stb.Items.AddRange(New Xceed.SmartUI.SmartItem() {Me.tGameType, Me.tNewGame, Me.tDraw, Me.tAdministration, Me.tHide, Me.tExit, Me.tUsersGuide, Me.ppAutoDraw})
        Me.stb.Location = New System.Drawing.Point(0, 0)
        Me.stb.Name = "stb"
        Me.stb.Size = New System.Drawing.Size(744, 26)
        Me.stb.TabIndex = 0
        Me.stb.Text = "stb"
        '
        'tGameType
        '
        Me.tGameType.Items.AddRange(New Xceed.SmartUI.SmartItem() {Me.chkBingo, Me.chkSingleNumberDrawing})
        Me.tGameType.Text = "&Game"
        '
        'chkBingo
        '
        Me.chkBingo.Grouped = True
        Me.chkBingo.Text = "Bingo Drawing"
        '
        'chkSingleNumberDrawing
        '
        Me.chkSingleNumberDrawing.Grouped = True
        Me.chkSingleNumberDrawing.Text = "Single Number Drawing"
        '
        'tNewGame
        '
        Me.tNewGame.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.tNewGame.Text = "&New Game"
        '
        'tDraw
        '
        Me.tDraw.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.tDraw.Text = "&Draw Next"
        '
        'tAdministration
        '
        Me.tAdministration.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.tAdministration.Text = "&Administration"
        '
        'tHide
        '
        Me.tHide.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.tHide.Text = "Hide"
        '
        'tExit
        '
        Me.tExit.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.tExit.Text = "E&xit"
        '
        'tUsersGuide
        '
        Me.tUsersGuide.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.tUsersGuide.Text = "&User's Guide"
        '
        'pnlMain
        '
        Me.pnlMain.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.pnlMain.BackColor = System.Drawing.Color.Black
        Me.pnlMain.Location = New System.Drawing.Point(56, 306)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(592, 304)
        Me.pnlMain.TabIndex = 2
        '
        'pnlCallerBoard
        '
        Me.pnlCallerBoard.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlCallerBoard.BackColor = System.Drawing.Color.Black
        Me.pnlCallerBoard.Location = New System.Drawing.Point(0, 0)
        Me.pnlCallerBoard.Name = "pnlCallerBoard"
        Me.pnlCallerBoard.Size = New System.Drawing.Size(744, 300)
        Me.pnlCallerBoard.TabIndex = 4
        '
        'mnuMainMenu
        '
        Me.mnuMainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuEdit, Me.mnuView, Me.mnuHelp})
        '
        'mnuFile
        '
        Me.mnuFile.Index = 0
        Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miNewGame, Me.MenuItem2, Me.miDrawNext, Me.MenuItem16, Me.miTypeBingo, Me.miTypeRandomNumber, Me.MenuItem14, Me.miExit})
        Me.mnuFile.Text = "&File"
        '
        'miNewGame
        '
        Me.miNewGame.Index = 0
        Me.miNewGame.Shortcut = System.Windows.Forms.Shortcut.F3
        Me.miNewGame.Text = "&New Game"
        '
        'MenuItem2
        '
        Me.MenuItem2.Index = 1
        Me.MenuItem2.Text = "-"
        '
        'miDrawNext
        '
        Me.miDrawNext.Index = 2
        Me.miDrawNext.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.miDrawNext.Text = "&Draw Next"
        '
        'MenuItem16
        '
        Me.MenuItem16.Index = 3
        Me.MenuItem16.Text = "-"
        '
        'miTypeBingo
        '
        Me.miTypeBingo.Index = 4
        Me.miTypeBingo.Text = "&Bingo"
        '
        'miTypeRandomNumber
        '
        Me.miTypeRandomNumber.Index = 5
        Me.miTypeRandomNumber.Text = "&Random Number"
        '
        'MenuItem14
        '
        Me.MenuItem14.Index = 6
        Me.MenuItem14.Text = "-"
        '
        'miExit
        '
        Me.miExit.Index = 7
        Me.miExit.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.miExit.Text = "E&xit"
        '
        'mnuEdit
        '
        Me.mnuEdit.Index = 1
        Me.mnuEdit.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miPreferences})
        Me.mnuEdit.Text = "&Edit"
        '
        'miPreferences
        '
        Me.miPreferences.Index = 0
        Me.miPreferences.Shortcut = System.Windows.Forms.Shortcut.F8
        Me.miPreferences.Text = "&Preferences..."
        '
        'mnuView
        '
        Me.mnuView.Index = 2
        Me.mnuView.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miViewMenu, Me.miViewToolbar, Me.miFullScreen, Me.miTitleBar})
        Me.mnuView.Text = "&View"
        '
        'miViewMenu
        '
        Me.miViewMenu.Index = 0
        Me.miViewMenu.Text = "&Menu"
        '
        'miViewToolbar
        '
        Me.miViewToolbar.Index = 1
        Me.miViewToolbar.Text = "&Toolbar"
        '
        'miFullScreen
        '
        Me.miFullScreen.Index = 2
        Me.miFullScreen.Shortcut = System.Windows.Forms.Shortcut.F10
        Me.miFullScreen.Text = "&Full Screen"
        '
        'miTitleBar
        '
        Me.miTitleBar.Index = 3
        Me.miTitleBar.Text = "Title Bar"
        '
        'mnuHelp
        '
        Me.mnuHelp.Index = 3
        Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.miHelp, Me.MenuItem4, Me.miProductLicense, Me.MenuItem6, Me.miAbout})
        Me.mnuHelp.Text = "Help"
        '
        'miHelp
        '
        Me.miHelp.Index = 0
        Me.miHelp.Shortcut = System.Windows.Forms.Shortcut.F1
        Me.miHelp.Text = "&Help"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'miProductLicense
        '
        Me.miProductLicense.Index = 2
        Me.miProductLicense.Text = "Product &Activation..."
        '
        'MenuItem6
        '
        Me.MenuItem6.Index = 3
        Me.MenuItem6.Text = "-"
        '
        'miAbout
        '
        Me.miAbout.Index = 4
        Me.miAbout.Text = "&About Virtual Bingo..."
        '
        'tmrAutoDraw
        '
        '
        'ppAutoDraw
        '
        Me.ppAutoDraw.Text = "Auto Draw:"
        Me.ppAutoDraw.Visible = False
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.Color.Black
        Me.ClientSize = New System.Drawing.Size(744, 710)
        Me.Controls.Add(Me.stb)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.pnlCallerBoard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Menu = Me.mnuMainMenu
        Me.Name = "frmMain"
        Me.Text = "Welmetia Virtual Bingo and Number Generator"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.stb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tAdministration As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents tRandomNumberGenerator As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents tHide As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents stb As Xceed.SmartUI.Controls.ToolBar.SmartToolBar
    Friend WithEvents pnlMain As System.Windows.Forms.Panel
    Friend WithEvents tDraw As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents tUsersGuide As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents tExit As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents pnlCallerBoard As System.Windows.Forms.Panel

    Friend WithEvents tGameType As Xceed.SmartUI.Controls.ToolBar.MenuTool
    Friend WithEvents chkBingo As Xceed.SmartUI.Controls.MenuBar.CheckMenuItem
    Friend WithEvents chkSingleNumberDrawing As Xceed.SmartUI.Controls.MenuBar.CheckMenuItem
    Friend WithEvents tNewGame As Xceed.SmartUI.Controls.ToolBar.Tool
    Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
    Friend WithEvents mnuView As System.Windows.Forms.MenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem2 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem6 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem14 As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem16 As System.Windows.Forms.MenuItem
    Friend WithEvents mnuMainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents miNewGame As System.Windows.Forms.MenuItem
    Friend WithEvents miHelp As System.Windows.Forms.MenuItem
    Friend WithEvents miProductLicense As System.Windows.Forms.MenuItem
    Friend WithEvents miAbout As System.Windows.Forms.MenuItem
    Friend WithEvents miFullScreen As System.Windows.Forms.MenuItem
    Friend WithEvents miPreferences As System.Windows.Forms.MenuItem
    Friend WithEvents miTypeBingo As System.Windows.Forms.MenuItem
    Friend WithEvents miTypeRandomNumber As System.Windows.Forms.MenuItem
    Friend WithEvents miExit As System.Windows.Forms.MenuItem
    Friend WithEvents miDrawNext As System.Windows.Forms.MenuItem
    Friend WithEvents miViewMenu As System.Windows.Forms.MenuItem
    Friend WithEvents miViewToolbar As System.Windows.Forms.MenuItem
    Friend WithEvents tmrAutoDraw As System.Windows.Forms.Timer
    Friend WithEvents ppAutoDraw As Xceed.SmartUI.Controls.StatusBar.ProgressPanel
    Friend WithEvents miTitleBar As System.Windows.Forms.MenuItem
End Class
