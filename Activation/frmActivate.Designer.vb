Partial Class frmActivate
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Generated"
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblSerialNumber3 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents txtInstallationCode As System.Windows.Forms.TextBox
    Friend WithEvents rtbManual As System.Windows.Forms.RichTextBox
    Friend WithEvents rtbInternet As System.Windows.Forms.RichTextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtActivationCode As System.Windows.Forms.TextBox
    Friend WithEvents btnActivate As System.Windows.Forms.Button
    Friend WithEvents lblActivationCode As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents lblActivationStatus As System.Windows.Forms.Label
    Friend WithEvents btnActivateLater As System.Windows.Forms.Button
    Friend WithEvents lblInstallationCode As System.Windows.Forms.Label
#End Region

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblSerialNumber3 = New System.Windows.Forms.Label
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.txtInstallationCode = New System.Windows.Forms.TextBox
        Me.btnActivate = New System.Windows.Forms.Button
        Me.rtbManual = New System.Windows.Forms.RichTextBox
        Me.rtbInternet = New System.Windows.Forms.RichTextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtActivationCode = New System.Windows.Forms.TextBox
        Me.lblActivationCode = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.lblActivationStatus = New System.Windows.Forms.Label
        Me.btnActivateLater = New System.Windows.Forms.Button
        Me.lblInstallationCode = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(16, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 16)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "To Activate by Internet:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(360, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(192, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "To Activate Manually:"
        '
        'lblSerialNumber3
        '
        Me.lblSerialNumber3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSerialNumber3.Location = New System.Drawing.Point(16, 296)
        Me.lblSerialNumber3.Name = "lblSerialNumber3"
        Me.lblSerialNumber3.Size = New System.Drawing.Size(104, 16)
        Me.lblSerialNumber3.TabIndex = 22
        Me.lblSerialNumber3.Text = "Serial Number"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSerialNumber.Location = New System.Drawing.Point(16, 312)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(312, 23)
        Me.txtSerialNumber.TabIndex = 2
        Me.txtSerialNumber.Text = ""
        '
        'txtInstallationCode
        '
        Me.txtInstallationCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtInstallationCode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtInstallationCode.Location = New System.Drawing.Point(16, 232)
        Me.txtInstallationCode.Name = "txtInstallationCode"
        Me.txtInstallationCode.ReadOnly = True
        Me.txtInstallationCode.Size = New System.Drawing.Size(312, 23)
        Me.txtInstallationCode.TabIndex = 1
        Me.txtInstallationCode.Text = ""
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(352, 384)
        Me.btnActivate.Name = "btnActivate"
        Me.btnActivate.Size = New System.Drawing.Size(136, 32)
        Me.btnActivate.TabIndex = 4
        Me.btnActivate.Text = "Activate Now"
        '
        'rtbManual
        '
        Me.rtbManual.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.rtbManual.Location = New System.Drawing.Point(360, 40)
        Me.rtbManual.Name = "rtbManual"
        Me.rtbManual.Size = New System.Drawing.Size(312, 128)
        Me.rtbManual.TabIndex = 24
        Me.rtbManual.TabStop = False
        Me.rtbManual.Text = ""
        '
        'rtbInternet
        '
        Me.rtbInternet.Font = New System.Drawing.Font("Tahoma", 8.0!)
        Me.rtbInternet.Location = New System.Drawing.Point(16, 40)
        Me.rtbInternet.Name = "rtbInternet"
        Me.rtbInternet.Size = New System.Drawing.Size(312, 128)
        Me.rtbInternet.TabIndex = 25
        Me.rtbInternet.TabStop = False
        Me.rtbInternet.Text = ""
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(16, 264)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(664, 16)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Once you receive you Activation Code, enter it and your Serial Number below, then" & _
        " click Activate"
        '
        'txtActivationCode
        '
        Me.txtActivationCode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtActivationCode.Location = New System.Drawing.Point(16, 360)
        Me.txtActivationCode.Name = "txtActivationCode"
        Me.txtActivationCode.Size = New System.Drawing.Size(312, 23)
        Me.txtActivationCode.TabIndex = 3
        Me.txtActivationCode.Text = ""
        '
        'lblActivationCode
        '
        Me.lblActivationCode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationCode.Location = New System.Drawing.Point(16, 344)
        Me.lblActivationCode.Name = "lblActivationCode"
        Me.lblActivationCode.Size = New System.Drawing.Size(304, 16)
        Me.lblActivationCode.TabIndex = 28
        Me.lblActivationCode.Text = "Activation Code"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.LinkArea = New System.Windows.Forms.LinkArea(0, 29)
        Me.LinkLabel1.Location = New System.Drawing.Point(16, 184)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(312, 23)
        Me.LinkLabel1.TabIndex = 0
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "Click Here to Activate Online"
        '
        'lblActivationStatus
        '
        Me.lblActivationStatus.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblActivationStatus.ForeColor = System.Drawing.Color.DarkGreen
        Me.lblActivationStatus.Location = New System.Drawing.Point(352, 296)
        Me.lblActivationStatus.Name = "lblActivationStatus"
        Me.lblActivationStatus.Size = New System.Drawing.Size(320, 80)
        Me.lblActivationStatus.TabIndex = 0
        Me.lblActivationStatus.Text = "XXXXXX"
        Me.lblActivationStatus.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btnActivateLater
        '
        Me.btnActivateLater.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivateLater.Location = New System.Drawing.Point(496, 384)
        Me.btnActivateLater.Name = "btnActivateLater"
        Me.btnActivateLater.Size = New System.Drawing.Size(136, 32)
        Me.btnActivateLater.TabIndex = 5
        Me.btnActivateLater.Text = "Activate Later"
        '
        'lblInstallationCode
        '
        Me.lblInstallationCode.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInstallationCode.Location = New System.Drawing.Point(16, 216)
        Me.lblInstallationCode.Name = "lblInstallationCode"
        Me.lblInstallationCode.Size = New System.Drawing.Size(312, 16)
        Me.lblInstallationCode.TabIndex = 20
        Me.lblInstallationCode.Text = "Installation Code"
        '
        'frmActivate
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(688, 430)
        Me.Controls.Add(Me.btnActivateLater)
        Me.Controls.Add(Me.lblActivationStatus)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.lblActivationCode)
        Me.Controls.Add(Me.txtActivationCode)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.rtbInternet)
        Me.Controls.Add(Me.rtbManual)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.lblSerialNumber3)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.Controls.Add(Me.lblInstallationCode)
        Me.Controls.Add(Me.txtInstallationCode)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Name = "frmActivate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Activate Your Software"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
