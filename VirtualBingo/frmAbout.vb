Option Strict On
Option Explicit On 

Public Class frmAbout

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Frmload "

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' These values replace the designer placeholder text with the assembly's own name and
        ' version.
        lblVersion.Text = Application.ProductVersion()
        lblProductName.Text = Application.ProductName

        ' The designer hides lblPopup, so it shows only when the product is not activated.
        If Not bActivated Then
            lblPopup.Visible = True
        End If

    End Sub

#End Region

#Region " Buttons "

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Close()

    End Sub

#End Region

#Region " Link "

    Private Sub LinkLabel1_LinkClicked(ByVal sender As Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked

        e.Link.Visited = True   'Indicates that the link was clicked at least once.
        ' The link target is set here on each click rather than read from the label text.
        e.Link.LinkData = "http://www.welmetia.com/"    'Sets the link data.

        Dim targetURL As String
        targetURL = e.Link.LinkData.ToString()  'Read the target path.

        'Displays the page into a new browser instance.
        Try
            System.Diagnostics.Process.Start(targetURL)
        Catch ex As System.Exception
            MsgBox("Unable to start your default web browser.  Please visit our site manually.")
        End Try

    End Sub

#End Region

End Class
