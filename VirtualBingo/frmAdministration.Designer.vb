<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAdministration
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnChangeNumber As Xceed.Editors.WinButton

    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtFontSize As System.Windows.Forms.TextBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents chkAntiAlias As System.Windows.Forms.CheckBox
    Friend WithEvents chkSound As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents txtBallSize As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents btnSave2 As Xceed.Editors.WinButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents txtCallerBoardHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents btnSave3 As Xceed.Editors.WinButton
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtBingoDrawingTime As System.Windows.Forms.TextBox
    Friend WithEvents txtWinningBallSize As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents txtWinningFontSize As System.Windows.Forms.TextBox
    Friend WithEvents txtNewPwd2 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNewPwd1 As System.Windows.Forms.TextBox
    Friend WithEvents btnChangePassword As Xceed.Editors.WinButton
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnSave1 As Xceed.Editors.WinButton
    Friend WithEvents txtDrawingTime As System.Windows.Forms.TextBox
    Friend WithEvents txtBallCount As System.Windows.Forms.TextBox
    Friend WithEvents txtCurrentMaximum As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtCurrentMinimum As System.Windows.Forms.TextBox
    Friend WithEvents txtNewMinimum As System.Windows.Forms.TextBox
    Friend WithEvents txtNewMaximum As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstNumbers As System.Windows.Forms.ListBox
    Friend WithEvents btnAdd As Xceed.Editors.WinButton
    Friend WithEvents btnRemove As Xceed.Editors.WinButton
    Friend WithEvents chkConfirmNewGame As System.Windows.Forms.CheckBox
    Friend WithEvents rbNewGame As System.Windows.Forms.RadioButton
    Friend WithEvents rbDuplicates As System.Windows.Forms.RadioButton
    Friend WithEvents rbPermanent As System.Windows.Forms.RadioButton
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents chkWinningSound As System.Windows.Forms.CheckBox
    Friend WithEvents chkAutoDraw As System.Windows.Forms.CheckBox
    Friend WithEvents txtAutoDrawDelay As System.Windows.Forms.TextBox
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents chkSingleSound As System.Windows.Forms.CheckBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAdministration))
        Me.lblMessage = New System.Windows.Forms.Label
        Me.txtFontSize = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.txtNewPwd2 = New System.Windows.Forms.TextBox
        Me.txtNewPwd1 = New System.Windows.Forms.TextBox
        Me.btnChangePassword = New Xceed.Editors.WinButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.rbPermanent = New System.Windows.Forms.RadioButton
        Me.rbDuplicates = New System.Windows.Forms.RadioButton
        Me.rbNewGame = New System.Windows.Forms.RadioButton
        Me.btnRemove = New Xceed.Editors.WinButton
        Me.btnAdd = New Xceed.Editors.WinButton
        Me.lstNumbers = New System.Windows.Forms.ListBox
        Me.txtNewMinimum = New System.Windows.Forms.TextBox
        Me.txtNewMaximum = New System.Windows.Forms.TextBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtBallCount = New System.Windows.Forms.TextBox
        Me.txtDrawingTime = New System.Windows.Forms.TextBox
        Me.btnSave1 = New Xceed.Editors.WinButton
        Me.txtCurrentMinimum = New System.Windows.Forms.TextBox
        Me.txtCurrentMaximum = New System.Windows.Forms.TextBox
        Me.chkSound = New System.Windows.Forms.CheckBox
        Me.chkAntiAlias = New System.Windows.Forms.CheckBox
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.chkAutoDraw = New System.Windows.Forms.CheckBox
        Me.txtAutoDrawDelay = New System.Windows.Forms.TextBox
        Me.Label13 = New System.Windows.Forms.Label
        Me.chkSingleSound = New System.Windows.Forms.CheckBox
        Me.chkWinningSound = New System.Windows.Forms.CheckBox
        Me.chkConfirmNewGame = New System.Windows.Forms.CheckBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.txtWinningFontSize = New System.Windows.Forms.TextBox
        Me.txtWinningBallSize = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtBallSize = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.btnSave2 = New Xceed.Editors.WinButton
        Me.GroupBox4 = New System.Windows.Forms.GroupBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtBingoDrawingTime = New System.Windows.Forms.TextBox
        Me.txtCallerBoardHeight = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.btnSave3 = New Xceed.Editors.WinButton
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMessage.ForeColor = System.Drawing.Color.Blue
        Me.lblMessage.Location = New System.Drawing.Point(8, 528)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(520, 32)
        Me.lblMessage.TabIndex = 0
        Me.lblMessage.Text = "xxxxxxxxxxxxxxxxxxxxx"
        Me.lblMessage.Visible = False
        '
        'txtFontSize
        '
        Me.txtFontSize.Location = New System.Drawing.Point(176, 24)
        Me.txtFontSize.Name = "txtFontSize"
        Me.txtFontSize.Size = New System.Drawing.Size(168, 20)
        Me.txtFontSize.TabIndex = 1
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(16, 24)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(152, 23)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "Font Size (pt):"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.txtNewPwd2)
        Me.GroupBox1.Controls.Add(Me.txtNewPwd1)
        Me.GroupBox1.Controls.Add(Me.btnChangePassword)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Location = New System.Drawing.Point(8, -3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(520, 72)
        Me.GroupBox1.TabIndex = 1
        Me.GroupBox1.TabStop = False
        '
        'txtNewPwd2
        '
        Me.txtNewPwd2.Location = New System.Drawing.Point(176, 40)
        Me.txtNewPwd2.MaxLength = 32
        Me.txtNewPwd2.Name = "txtNewPwd2"
        Me.txtNewPwd2.PasswordChar = "*"c
        Me.txtNewPwd2.Size = New System.Drawing.Size(168, 20)
        Me.txtNewPwd2.TabIndex = 2
        '
        'txtNewPwd1
        '
        Me.txtNewPwd1.Location = New System.Drawing.Point(176, 16)
        Me.txtNewPwd1.MaxLength = 32
        Me.txtNewPwd1.Name = "txtNewPwd1"
        Me.txtNewPwd1.PasswordChar = "*"c
        Me.txtNewPwd1.Size = New System.Drawing.Size(168, 20)
        Me.txtNewPwd1.TabIndex = 1
        '
        'btnChangePassword
        '
        Me.btnChangePassword.Location = New System.Drawing.Point(400, 40)
        Me.btnChangePassword.Name = "btnChangePassword"
        Me.btnChangePassword.Size = New System.Drawing.Size(104, 23)
        Me.btnChangePassword.TabIndex = 3
        Me.btnChangePassword.Text = "Change Password"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 40)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(152, 23)
        Me.Label3.TabIndex = 0
        Me.Label3.Text = "Confirm New Password:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(16, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(152, 23)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "New Password:"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.rbPermanent)
        Me.GroupBox2.Controls.Add(Me.rbDuplicates)
        Me.GroupBox2.Controls.Add(Me.rbNewGame)
        Me.GroupBox2.Controls.Add(Me.btnRemove)
        Me.GroupBox2.Controls.Add(Me.btnAdd)
        Me.GroupBox2.Controls.Add(Me.lstNumbers)
        Me.GroupBox2.Controls.Add(Me.txtNewMinimum)
        Me.GroupBox2.Controls.Add(Me.txtNewMaximum)
        Me.GroupBox2.Controls.Add(Me.Label14)
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Controls.Add(Me.txtBallCount)
        Me.GroupBox2.Controls.Add(Me.txtDrawingTime)
        Me.GroupBox2.Controls.Add(Me.btnSave1)
        Me.GroupBox2.Location = New System.Drawing.Point(8, 71)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(520, 208)
        Me.GroupBox2.TabIndex = 2
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Single Number Drawing Parameters"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(16, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(112, 23)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Excluded Numbers:"
        '
        'rbPermanent
        '
        Me.rbPermanent.Location = New System.Drawing.Point(16, 184)
        Me.rbPermanent.Name = "rbPermanent"
        Me.rbPermanent.Size = New System.Drawing.Size(312, 16)
        Me.rbPermanent.TabIndex = 24
        Me.rbPermanent.Text = "Add Drawn Numbers to Exclusion List Automatically"
        '
        'rbDuplicates
        '
        Me.rbDuplicates.Location = New System.Drawing.Point(16, 152)
        Me.rbDuplicates.Name = "rbDuplicates"
        Me.rbDuplicates.Size = New System.Drawing.Size(368, 16)
        Me.rbDuplicates.TabIndex = 23
        Me.rbDuplicates.Text = "Never Remove Drawn Numbers (Duplicates Allowed, No Exclusions)"
        '
        'rbNewGame
        '
        Me.rbNewGame.Location = New System.Drawing.Point(16, 168)
        Me.rbNewGame.Name = "rbNewGame"
        Me.rbNewGame.Size = New System.Drawing.Size(370, 16)
        Me.rbNewGame.TabIndex = 22
        Me.rbNewGame.Text = "Remove Drawn Numbers Until New Game (No Duplicates Per Game)"
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(368, 112)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(64, 24)
        Me.btnRemove.TabIndex = 19
        Me.btnRemove.Text = "Remove"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(368, 88)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(64, 24)
        Me.btnAdd.TabIndex = 18
        Me.btnAdd.Text = "Add..."
        '
        'lstNumbers
        '
        Me.lstNumbers.Location = New System.Drawing.Point(152, 80)
        Me.lstNumbers.Name = "lstNumbers"
        Me.lstNumbers.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstNumbers.Size = New System.Drawing.Size(208, 69)
        Me.lstNumbers.TabIndex = 17
        '
        'txtNewMinimum
        '
        Me.txtNewMinimum.Location = New System.Drawing.Point(152, 24)
        Me.txtNewMinimum.Name = "txtNewMinimum"
        Me.txtNewMinimum.Size = New System.Drawing.Size(72, 20)
        Me.txtNewMinimum.TabIndex = 14
        '
        'txtNewMaximum
        '
        Me.txtNewMaximum.Location = New System.Drawing.Point(360, 24)
        Me.txtNewMaximum.Name = "txtNewMaximum"
        Me.txtNewMaximum.Size = New System.Drawing.Size(72, 20)
        Me.txtNewMaximum.TabIndex = 13
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(16, 24)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(112, 23)
        Me.Label14.TabIndex = 15
        Me.Label14.Text = "Minimum Drawing #:"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(232, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(112, 23)
        Me.Label1.TabIndex = 12
        Me.Label1.Text = "Maximum Drawing #:"
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(232, 48)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(112, 23)
        Me.Label8.TabIndex = 0
        Me.Label8.Text = "Drawing Time (sec):"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(16, 48)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(128, 23)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "Max # Balls to Animate:"
        '
        'txtBallCount
        '
        Me.txtBallCount.Location = New System.Drawing.Point(152, 48)
        Me.txtBallCount.Name = "txtBallCount"
        Me.txtBallCount.Size = New System.Drawing.Size(72, 20)
        Me.txtBallCount.TabIndex = 3
        '
        'txtDrawingTime
        '
        Me.txtDrawingTime.Location = New System.Drawing.Point(360, 48)
        Me.txtDrawingTime.Name = "txtDrawingTime"
        Me.txtDrawingTime.Size = New System.Drawing.Size(72, 20)
        Me.txtDrawingTime.TabIndex = 4
        '
        'btnSave1
        '
        Me.btnSave1.Location = New System.Drawing.Point(400, 176)
        Me.btnSave1.Name = "btnSave1"
        Me.btnSave1.Size = New System.Drawing.Size(104, 23)
        Me.btnSave1.TabIndex = 5
        Me.btnSave1.Text = "&Save Changes"
        '
        'txtCurrentMinimum
        '
        Me.txtCurrentMinimum.BackColor = System.Drawing.Color.White
        Me.txtCurrentMinimum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrentMinimum.Enabled = False
        Me.txtCurrentMinimum.ForeColor = System.Drawing.Color.Black
        Me.txtCurrentMinimum.Location = New System.Drawing.Point(8, 528)
        Me.txtCurrentMinimum.Name = "txtCurrentMinimum"
        Me.txtCurrentMinimum.ReadOnly = True
        Me.txtCurrentMinimum.Size = New System.Drawing.Size(168, 20)
        Me.txtCurrentMinimum.TabIndex = 6
        Me.txtCurrentMinimum.TabStop = False
        Me.txtCurrentMinimum.Visible = False
        '
        'txtCurrentMaximum
        '
        Me.txtCurrentMaximum.BackColor = System.Drawing.Color.White
        Me.txtCurrentMaximum.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCurrentMaximum.Enabled = False
        Me.txtCurrentMaximum.ForeColor = System.Drawing.Color.Black
        Me.txtCurrentMaximum.Location = New System.Drawing.Point(192, 528)
        Me.txtCurrentMaximum.Name = "txtCurrentMaximum"
        Me.txtCurrentMaximum.ReadOnly = True
        Me.txtCurrentMaximum.Size = New System.Drawing.Size(168, 20)
        Me.txtCurrentMaximum.TabIndex = 1
        Me.txtCurrentMaximum.TabStop = False
        Me.txtCurrentMaximum.Visible = False
        '
        'chkSound
        '
        Me.chkSound.Location = New System.Drawing.Point(360, 16)
        Me.chkSound.Name = "chkSound"
        Me.chkSound.Size = New System.Drawing.Size(144, 16)
        Me.chkSound.TabIndex = 5
        Me.chkSound.Text = "Enable Drawing Sound"
        '
        'chkAntiAlias
        '
        Me.chkAntiAlias.Location = New System.Drawing.Point(360, 64)
        Me.chkAntiAlias.Name = "chkAntiAlias"
        Me.chkAntiAlias.Size = New System.Drawing.Size(144, 16)
        Me.chkAntiAlias.TabIndex = 6
        Me.chkAntiAlias.Text = "Anti Alias Graphics"
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.chkAutoDraw)
        Me.GroupBox3.Controls.Add(Me.txtAutoDrawDelay)
        Me.GroupBox3.Controls.Add(Me.Label13)
        Me.GroupBox3.Controls.Add(Me.chkSingleSound)
        Me.GroupBox3.Controls.Add(Me.chkWinningSound)
        Me.GroupBox3.Controls.Add(Me.chkConfirmNewGame)
        Me.GroupBox3.Controls.Add(Me.Label12)
        Me.GroupBox3.Controls.Add(Me.txtWinningFontSize)
        Me.GroupBox3.Controls.Add(Me.txtWinningBallSize)
        Me.GroupBox3.Controls.Add(Me.Label11)
        Me.GroupBox3.Controls.Add(Me.txtBallSize)
        Me.GroupBox3.Controls.Add(Me.Label6)
        Me.GroupBox3.Controls.Add(Me.Label7)
        Me.GroupBox3.Controls.Add(Me.txtFontSize)
        Me.GroupBox3.Controls.Add(Me.chkSound)
        Me.GroupBox3.Controls.Add(Me.chkAntiAlias)
        Me.GroupBox3.Controls.Add(Me.btnSave2)
        Me.GroupBox3.Location = New System.Drawing.Point(8, 363)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(520, 159)
        Me.GroupBox3.TabIndex = 4
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Common Parameters"
        '
        'chkAutoDraw
        '
        Me.chkAutoDraw.Location = New System.Drawing.Point(360, 95)
        Me.chkAutoDraw.Name = "chkAutoDraw"
        Me.chkAutoDraw.Size = New System.Drawing.Size(154, 16)
        Me.chkAutoDraw.TabIndex = 13
        Me.chkAutoDraw.Text = "Auto Draw Next Number"
        '
        'txtAutoDrawDelay
        '
        Me.txtAutoDrawDelay.Location = New System.Drawing.Point(176, 120)
        Me.txtAutoDrawDelay.Name = "txtAutoDrawDelay"
        Me.txtAutoDrawDelay.Size = New System.Drawing.Size(168, 20)
        Me.txtAutoDrawDelay.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(16, 119)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(152, 23)
        Me.Label13.TabIndex = 11
        Me.Label13.Text = "Automatic Draw Delay (sec):"
        '
        'chkSingleSound
        '
        Me.chkSingleSound.Location = New System.Drawing.Point(360, 32)
        Me.chkSingleSound.Name = "chkSingleSound"
        Me.chkSingleSound.Size = New System.Drawing.Size(144, 16)
        Me.chkSingleSound.TabIndex = 10
        Me.chkSingleSound.Text = "Single Drawing Sound"
        '
        'chkWinningSound
        '
        Me.chkWinningSound.Location = New System.Drawing.Point(360, 48)
        Me.chkWinningSound.Name = "chkWinningSound"
        Me.chkWinningSound.Size = New System.Drawing.Size(144, 16)
        Me.chkWinningSound.TabIndex = 9
        Me.chkWinningSound.Text = "Enable Winning Sound"
        '
        'chkConfirmNewGame
        '
        Me.chkConfirmNewGame.Location = New System.Drawing.Point(360, 80)
        Me.chkConfirmNewGame.Name = "chkConfirmNewGame"
        Me.chkConfirmNewGame.Size = New System.Drawing.Size(144, 16)
        Me.chkConfirmNewGame.TabIndex = 8
        Me.chkConfirmNewGame.Text = "Confirm New Games"
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(16, 48)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(152, 23)
        Me.Label12.TabIndex = 0
        Me.Label12.Text = "Winning Font Size (pt):"
        '
        'txtWinningFontSize
        '
        Me.txtWinningFontSize.Location = New System.Drawing.Point(176, 48)
        Me.txtWinningFontSize.Name = "txtWinningFontSize"
        Me.txtWinningFontSize.Size = New System.Drawing.Size(168, 20)
        Me.txtWinningFontSize.TabIndex = 2
        '
        'txtWinningBallSize
        '
        Me.txtWinningBallSize.Location = New System.Drawing.Point(176, 96)
        Me.txtWinningBallSize.Name = "txtWinningBallSize"
        Me.txtWinningBallSize.Size = New System.Drawing.Size(168, 20)
        Me.txtWinningBallSize.TabIndex = 4
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(16, 96)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(152, 23)
        Me.Label11.TabIndex = 0
        Me.Label11.Text = "Winning Ball Size (%):"
        '
        'txtBallSize
        '
        Me.txtBallSize.Location = New System.Drawing.Point(176, 72)
        Me.txtBallSize.Name = "txtBallSize"
        Me.txtBallSize.Size = New System.Drawing.Size(168, 20)
        Me.txtBallSize.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(16, 72)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(152, 23)
        Me.Label6.TabIndex = 0
        Me.Label6.Text = "Normal Ball Size (%):"
        '
        'btnSave2
        '
        Me.btnSave2.Location = New System.Drawing.Point(400, 126)
        Me.btnSave2.Name = "btnSave2"
        Me.btnSave2.Size = New System.Drawing.Size(104, 23)
        Me.btnSave2.TabIndex = 7
        Me.btnSave2.Text = "Save Changes"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Label10)
        Me.GroupBox4.Controls.Add(Me.txtBingoDrawingTime)
        Me.GroupBox4.Controls.Add(Me.txtCallerBoardHeight)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.btnSave3)
        Me.GroupBox4.Location = New System.Drawing.Point(8, 281)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(520, 80)
        Me.GroupBox4.TabIndex = 3
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bingo Parameters"
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(16, 48)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(152, 23)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "Drawing Time (sec):"
        '
        'txtBingoDrawingTime
        '
        Me.txtBingoDrawingTime.Location = New System.Drawing.Point(176, 48)
        Me.txtBingoDrawingTime.Name = "txtBingoDrawingTime"
        Me.txtBingoDrawingTime.Size = New System.Drawing.Size(168, 20)
        Me.txtBingoDrawingTime.TabIndex = 2
        '
        'txtCallerBoardHeight
        '
        Me.txtCallerBoardHeight.Location = New System.Drawing.Point(176, 24)
        Me.txtCallerBoardHeight.Name = "txtCallerBoardHeight"
        Me.txtCallerBoardHeight.Size = New System.Drawing.Size(168, 20)
        Me.txtCallerBoardHeight.TabIndex = 1
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(16, 24)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(152, 23)
        Me.Label9.TabIndex = 0
        Me.Label9.Text = "Caller Board Height (%):"
        '
        'btnSave3
        '
        Me.btnSave3.Location = New System.Drawing.Point(400, 48)
        Me.btnSave3.Name = "btnSave3"
        Me.btnSave3.Size = New System.Drawing.Size(104, 23)
        Me.btnSave3.TabIndex = 3
        Me.btnSave3.Text = "Save Changes"
        '
        'frmAdministration
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(546, 568)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.GroupBox2)
        Me.Controls.Add(Me.GroupBox4)
        Me.Controls.Add(Me.txtCurrentMinimum)
        Me.Controls.Add(Me.txtCurrentMaximum)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(552, 592)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(552, 592)
        Me.Name = "frmAdministration"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Administration"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
