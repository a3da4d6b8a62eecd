''' <summary>
''' A Windows Forms dialog through which a user activates the application, either manually or
''' through a web page, wrapping an Activation object created in the constructor. The caller sets
''' RegistryKey and ProductCode and then calls LoadActivationData, which loads the stored settings
''' and fills the form. The Activate button copies the typed serial number and activation code into
''' the object, saves them, reloads them and revalidates. Every refresh runs through
''' UpdateTextboxes, which uses the bFirst flag to choose the status message.
''' </summary>
Public Class frmActivate

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oAct = New Activation

    End Sub

#Region "Members"
    Private oAct As Activation
    ''' <summary>
    ''' Copied into oAct by LoadActivationData, so it must be set before that call.
    ''' </summary>
    Private mRegistryKey As String
    ''' <summary>
    ''' Passed to ValidateActivation on every status refresh, so it must be set before the first
    ''' refresh.
    ''' </summary>
    Private mProductCode As String
    Private Const cSuccess As String = "This application HAS been activated successfully.  "
    Private Const cRestartMessage As String = "Please RESTART the application and all demo restrictions will be removed."
    Private Const cFail As String = "Activation attempt has failed.  Please check the information you entered and retry, or contact us for further help."
    Private Const cNotYet As String = "This application has not been activated yet.  Please follow the instructions above to activate."
    ''' <summary>
    ''' Picks the status wording. A first check that fails shows cNotYet and clears the flag, so a
    ''' later success adds cRestartMessage and a later failure shows cFail. A first check that
    ''' succeeds leaves the flag True.
    ''' </summary>
    Private bFirst As Boolean = True
#End Region

#Region "Properties"
    Public Property RegistryKey() As String
        Get
            Return mRegistryKey
        End Get
        Set(ByVal Value As String)
            mRegistryKey = Value
        End Set
    End Property

    Public Property ProductCode() As String
        Get
            Return mProductCode
        End Get
        Set(ByVal Value As String)
            mProductCode = Value
        End Set
    End Property

#End Region

    ''' <summary>
    ''' The registry key is copied in before loading so the settings are read from the key the
    ''' caller chose.
    ''' </summary>
    Public Sub LoadActivationData()
        oAct.RegistryKey = mRegistryKey
        oAct.LoadSettingsFromRegistry()
        UpdateTextboxes()
    End Sub

    ''' <summary>
    ''' Only the two instruction boxes are filled here. Each Chr(13) &amp; Chr(10) pair is a line
    ''' break, while strings joined without it run onto the same line.
    ''' </summary>
    Private Sub frmActivate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        rtbManual.Text = "Simply provide us the following information:" & Chr(13) & Chr(10) & _
            "-Your Serial Number" & Chr(13) & Chr(10) & _
            "-Your Email Address OR Your Order Number" & Chr(13) & Chr(10) & _
            "-Your Installation Code (displayed below)" & Chr(13) & Chr(10) & _
            Chr(13) & Chr(10) & _
            "When we receive this information, we will reply with an Activation Code that you can enter below." & _
            "When submitting this information please make sure you carefully record the Installation Code; note that this information is case sensitive." & _
            Chr(13) & Chr(10) & _
            Chr(13) & Chr(10) & _
            "You can submit the information via:" & Chr(13) & Chr(10) & _
            "-Email:  support@welmetia.example" & Chr(13) & Chr(10) & _
            "-Fax:  (555) 010-0100" & Chr(13) & Chr(10) & _
            "-Telephone:  (555) 010-0101" & Chr(13) & Chr(10) & _
            "-Mail:  Welmetia LLC / P.O. BOX 100 / Exampletown, ST  00000"

        rtbInternet.Text = "You can activate your software via Internet!" & Chr(13) & Chr(10) & _
            "You will need: " & Chr(13) & Chr(10) & _
            "-Your Serial Number" & Chr(13) & Chr(10) & _
            "-Your Email Address (that you registered with)" & Chr(13) & Chr(10) & _
            "-Your Welmetia.example Password (that you registered with)" & Chr(13) & Chr(10) & _
            Chr(13) & Chr(10) & _
            "Click the following link to start your web browser.  We will automatically direct you to the Activation area of our web site.  Please follow the directions shown on the web page."

    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        e.Link.Visited = True
        e.Link.LinkData = "http://www.welmetia.example/Default.aspx?Activate=true"
        ' LinkData is assigned just above, so the address always comes from this handler rather
        ' than from the designer.
        Dim sUrl As String = e.Link.LinkData.ToString()
        ' Start the Internet browser at the indicated link.
        Try
            ' Process.Start with a URL hands it to the system's default handler. Any exception is
            ' caught and answered with a prompt to activate manually.
            System.Diagnostics.Process.Start(sUrl)
        Catch ex As Exception
            MsgBox("Unable to start your web browser. Please active the software manually.", MsgBoxStyle.OkOnly)
        End Try

    End Sub

    Private Sub btnActivate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivate.Click
        ' The typed values go into the object first so they are saved. Reloading afterwards makes
        ' the form show what was actually stored, not what was typed.
        UpdateObject()
        oAct.SaveSettingsToRegistry()
        oAct.LoadSettingsFromRegistry()
        UpdateTextboxes()
    End Sub

    Private Sub UpdateObject()
        oAct.SerialNumber = txtSerialNumber.Text
        oAct.ActivationCode = txtActivationCode.Text
    End Sub

    Private Sub UpdateTextboxes()

        ' The failure branch is the only place bFirst is cleared.
        If oAct.ValidateActivation(mProductCode) Then
            If bFirst Then
                lblActivationStatus.Text = cSuccess
            Else
                lblActivationStatus.Text = cSuccess & cRestartMessage
            End If
            lblActivationStatus.ForeColor = Drawing.Color.DarkGreen
        Else
            If bFirst Then
                lblActivationStatus.Text = cNotYet
                bFirst = False
            Else
                lblActivationStatus.Text = cFail
            End If
            lblActivationStatus.ForeColor = Drawing.Color.Red
        End If
        ' The boxes are rewritten from the object, so the installation code, which the user never
        ' types, is shown here.
        txtSerialNumber.Text = oAct.SerialNumber
        txtInstallationCode.Text = oAct.InstallationCode
        txtActivationCode.Text = oAct.ActivationCode

    End Sub

    Private Sub btnActivateLater_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActivateLater.Click
        ' Nothing is saved before closing, so values typed but not submitted with Activate are
        ' dropped.
        oAct = Nothing
        Me.Close()
    End Sub
End Class
