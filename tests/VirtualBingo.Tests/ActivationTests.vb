Imports Microsoft.Win32

Public Class ActivationTests
    ''' <summary>
    ''' Registry path that the direct Activation tests give to RegistryKey. Deleting it first makes
    ''' LoadSettingsFromRegistry start from a key that does not exist.
    ''' </summary>
    Private Const cTestKey As String = "Software\WELMETIA\ActivationTest"

    <Fact>
    Public Sub AboutShowsProductVersionAndTheReminderWhileNotActivated()
        FreshStart()
        ' The checks run after the Using block, so the callback copies the label texts out while
        ' the About form is still open, then closes it through its own OK button.
        Dim aShown As String() = Nothing
        Using frm As frmMain = OpenMain(),
              oDialogs As New Dialogs(Function(f)
                                          Dim a As frmAbout = CType(f, frmAbout)
                                          aShown = {a.lblProductName.Text, a.lblVersion.Text, CStr(a.lblPopup.Visible)}
                                          a.btnOK.PerformClick()
                                          Return DialogResult.None
                                      End Function)
            frm.miAbout.PerformClick()
            Assert.Equal({"About..."}, oDialogs.Captions)
        End Using
        ' The reminder label is expected to be visible because FreshStart leaves the product
        ' unactivated; the About dialog is opened through the menu item.
        Assert.Equal({"Virtual Bingo", "1.0.0", "True"}, aShown)
    End Sub

    <Fact>
    Public Sub ProductActivationShowsStatusStoresWhatWasTypedAndRefusesABadCode()
        FreshStart()
        Dim aStatus As New List(Of String)
        Dim sInstallation As String = Nothing
        Using frm As frmMain = OpenMain(),
              oDialogs As New Dialogs(Function(f)
                                          Dim a As Activation.frmActivate = CType(f, Activation.frmActivate)
                                          sInstallation = a.txtInstallationCode.Text
                                          aStatus.Add(a.lblActivationStatus.Text)
                                          ' A twelve-digit serial. By the split checked at the end
                                          ' of this class, it gives product code 740 and counter
                                          ' 000000123.
                                          a.txtSerialNumber.Text = "740000000123"
                                          a.txtActivationCode.Text = "not-a-code"
                                          a.btnActivate.PerformClick()
                                          aStatus.Add(a.lblActivationStatus.Text)
                                          a.btnActivateLater.PerformClick()
                                          Return DialogResult.None
                                      End Function)
            frm.miProductLicense.PerformClick()
            Assert.Equal({"Activate Your Software"}, oDialogs.Captions)
        End Using
        ' aStatus(0) is read as the form opens and aStatus(1) after Activate is pressed, so
        ' together they show the status label changing on a failed attempt.
        Assert.StartsWith("This application has not been activated yet.", aStatus(0))
        Assert.StartsWith("Activation attempt has failed.", aStatus(1))
        ' The typed serial and code are in the registry even though activation failed, next to the
        ' installation code the form displayed.
        Dim rKey As RegistryKey = Registry.LocalMachine.OpenSubKey(cKey)
        Assert.Equal(sInstallation, rKey.GetValue("InstallationCode"))
        Assert.Equal("740000000123", rKey.GetValue("SerialNumber"))
        Assert.Equal("not-a-code", rKey.GetValue("ActivationCode"))
        ' Re-reading the stored values with CheckActivation still leaves bActivated False, so
        ' storing a bad code does not count as activating.
        CheckActivation()
        Assert.False(bActivated)
    End Sub

    ''' <summary>
    ''' Mono 6.6 and later cannot hand a link to the browser, so there each link shows its own
    ''' message that it cannot.
    ''' </summary>
    <Fact>
    Public Sub WebLinksSayTheyCannotStartTheBrowser()
        ' Each message is answered with OK. Messages collects the texts in order: the activation
        ' form's link first, then the About form's link.
        Using frm As New Activation.frmActivate, oAbout As New frmAbout, oDialogs As New Dialogs(DialogResult.OK)
            ClickLink(frm.LinkLabel1)
            ClickLink(oAbout.LinkLabel1)
            Assert.Equal({"Unable to start your web browser. Please active the software manually.",
                          "Unable to start your default web browser.  Please visit our site manually."}, oDialogs.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub ActivationCreatesItsValuesOnceAndSavesWhatWasEntered()
        ' Passing False to DeleteSubKeyTree makes a missing key no error, so this also works on
        ' the first run.
        Registry.LocalMachine.DeleteSubKeyTree(cTestKey, False)
        Dim oAct As New Activation.Activation With {.RegistryKey = cTestKey}
        ' The first load finds no key and creates defaults: twelve zeros as the serial,
        ' NOTACTIVATED as the code, and a non-empty installation code.
        Assert.True(oAct.LoadSettingsFromRegistry())
        Assert.Equal("000000000000", oAct.SerialNumber)
        Assert.Equal("NOTACTIVATED", oAct.ActivationCode)
        Dim sInstallation As String = oAct.InstallationCode
        Assert.NotEmpty(sInstallation)
        oAct.SerialNumber = "740123456789"
        oAct.ActivationCode = "guess"
        Assert.True(oAct.SaveSettingsToRegistry())

        ' A second instance reads the same key. Its installation code matches the first one, so
        ' the code is generated once and then kept.
        Dim oAgain As New Activation.Activation With {.RegistryKey = cTestKey}
        oAgain.LoadSettingsFromRegistry()
        Assert.Equal(sInstallation, oAgain.InstallationCode)
        ' For the twelve-character serial 740123456789, the first three characters, 740, become
        ' ProductCode and the remaining nine, 123456789, become SerialNumberCounter.
        Assert.Equal("740", oAgain.ProductCode)
        Assert.Equal("123456789", oAgain.SerialNumberCounter)
        Assert.Equal("guess", oAgain.ActivationCode)
        ' The guessed code fails validation for product 740 even though it was saved.
        Assert.False(oAgain.ValidateActivation("740"))
    End Sub

    <Fact>
    Public Sub SerialNumberOfAnotherLengthHasNoProductCode()
        ' An eleven-character serial does not split: both parts come back as zeros, three and nine
        ' of them.
        Dim oAct As New Activation.Activation With {.SerialNumber = "74012345678"}
        Assert.Equal("000", oAct.ProductCode)
        Assert.Equal("000000000", oAct.SerialNumberCounter)
    End Sub
End Class
