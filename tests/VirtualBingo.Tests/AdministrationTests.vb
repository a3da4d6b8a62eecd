Imports System.IO
Imports System.Linq
Imports Microsoft.Win32

Public Class AdministrationTests

    <Fact>
    Public Sub AdministrationOpensWithoutPasswordAndShowsTheDefaults()
        FreshStart(False)
        Dim aShown As String() = Nothing
        Using frm As frmMain = OpenMain(),
              oDialogs As New Dialogs(Function(f)
                                          Dim a As frmAdministration = CType(f, frmAdministration)
                                          aShown = {a.txtNewMinimum.Text, a.txtNewMaximum.Text, a.txtBallCount.Text, a.txtBallSize.Text,
                                                    a.txtWinningBallSize.Text, a.txtDrawingTime.Text, CStr(a.rbDuplicates.Checked)}
                                          ' Cancel closes Administration without saving, so only
                                          ' the values it opened with are checked.
                                          Return DialogResult.Cancel
                                      End Function)
            ClickTool(frm.stb, frm.tAdministration.Text)
            Assert.Equal({"Administration"}, oDialogs.Captions)
        End Using
        ' Order matches aShown: minimum 1, maximum 1800, ball count 50, ball size 25, winning ball
        ' size 90, drawing time 15, and the duplicates option selected.
        Assert.Equal({"1", "1800", "50", "25", "90", "15", "True"}, aShown)
    End Sub

    <Fact>
    Public Sub AdministrationAsksForTheSetPassword()
        FreshStart(False)
        ChangePassword("secret")
        Using frm As frmMain = OpenMain()
            ' A wrong password shows only Login, so Administration never opens.
            Using oDialogs As New Dialogs(Function(f) If(f.Text = "Login", Dialogs.Typed(f, "wrong"), DialogResult.Cancel))
                frm.miPreferences.PerformClick()
                Assert.Equal({"Login"}, oDialogs.Captions)
            End Using
            ' Captions are recorded per Dialogs instance. The correct password gives Login
            ' followed by Administration.
            Using oDialogs As New Dialogs(Function(f) If(f.Text = "Login", Dialogs.Typed(f, "secret"), DialogResult.Cancel))
                frm.miPreferences.PerformClick()
                Assert.Equal({"Login", "Administration"}, oDialogs.Captions)
            End Using
        End Using
    End Sub

    <Fact>
    Public Sub SaveStoresEveryFieldInTheRegistry()
        FreshStart(False)
        Using frm As New frmAdministration
            ' Shown first because, in WinForms, Button.PerformClick raises Click only when the
            ' button can be selected, and that needs a visible form.
            frm.Show()
            frm.txtNewMaximum.Text = "90"
            frm.txtBallSize.Text = "30"
            frm.txtAutoDrawDelay.Text = "7"
            frm.rbPermanent.Checked = True
            frm.chkAutoDraw.Checked = True
            frm.btnSave2.PerformClick()
            Assert.Equal(Color.Blue, frm.lblMessage.ForeColor)
        End Using
        ' Only rbPermanent was checked, yet both bRemoveDrawnNumbers and bPermanentExclude are
        ' set, so permanent exclusion implies removing drawn numbers.
        Assert.True(bRemoveDrawnNumbers And bPermanentExclude And bAutoDraw)
        Dim rKey As RegistryKey = Registry.LocalMachine.OpenSubKey(cKey)
        ' P3 holds the new maximum (90) and P21 the auto-draw delay (7), as typed on the form.
        Assert.Equal(90, CInt(rKey.GetValue("P3")))
        Assert.Equal(150, CInt(rKey.GetValue("P6")))
        Assert.Equal(7, CInt(rKey.GetValue("P21")))
        Assert.True(CBool(rKey.GetValue("P17")))
    End Sub

    <Fact>
    Public Sub SaveWithABadFieldShowsItInRedAndKeepsTheSettings()
        FreshStart(False)
        Using frm As New frmAdministration
            frm.Show()
            ' A minimum above the maximum fails on the first save button and leaves the maximum
            ' message in lblMessage.
            frm.txtNewMinimum.Text = "500"
            frm.txtNewMaximum.Text = "400"
            frm.btnSave1.PerformClick()
            Assert.Equal("The Maximum Number must be greater than the Minimum Number", frm.lblMessage.Text)
            frm.txtNewMaximum.Text = "900"
            frm.txtFontSize.Text = "2.5"
            ' With the maximum corrected, a fractional font size still fails on the third save
            ' button, now naming the Font Size field in red.
            frm.btnSave3.PerformClick()
            Assert.StartsWith("Font Size:", frm.lblMessage.Text)
            Assert.Equal(Color.Red, frm.lblMessage.ForeColor)
        End Using
        ' Both failed saves left the in-memory maximum and P3 at 1800, even though 900 was typed,
        ' so nothing is stored while any field fails.
        Assert.Equal(1800, lMaxNumber)
        Assert.Equal(1800, CInt(Registry.LocalMachine.OpenSubKey(cKey).GetValue("P3")))
    End Sub

    <Fact>
    Public Sub ValidatorsRejectTextRangeAndFractions()
        Using frm As New frmAdministration
            ' Text, values above or below the range, and fractions are all refused. The message
            ' after the last failure names the field and the range.
            Assert.False(frm.ValidateNumericRange("Ball Count", "ten", 1, 500))
            Assert.False(frm.ValidateNumericRange("Ball Count", "501", 1, 500))
            Assert.False(frm.ValidateNumericRange("Ball Count", "0", 1, 500))
            Assert.False(frm.ValidateNumericRange("Ball Count", "2.5", 1, 500))
            Assert.Equal("Ball Count:  You must enter a whole number between 1 and 500", frm.lblMessage.Text)
            ' 500 passes, so the upper bound is inclusive.
            Assert.True(frm.ValidateNumericRange("Ball Count", "500", 1, 500))
            frm.txtNewMinimum.Text = "7"
            frm.txtNewMaximum.Text = "7"
            ' Equal minimum and maximum fail, and so does a maximum that is not a number; only 8
            ' over 7 passes.
            Assert.False(frm.ValidateMaxGRTMin())
            frm.txtNewMaximum.Text = "x"
            Assert.False(frm.ValidateMaxGRTMin())
            frm.txtNewMaximum.Text = "8"
            Assert.True(frm.ValidateMaxGRTMin())
        End Using
    End Sub

    <Fact>
    Public Sub ChangePasswordMatchMismatchAndEmpty()
        FreshStart(False)
        Using frm As New frmAdministration
            frm.Show()
            frm.txtNewPwd1.Text = "abc"
            frm.txtNewPwd2.Text = "abd"
            frm.btnChangePassword.PerformClick()
            Assert.Equal("The passwords do not match.", frm.lblMessage.Text)
            ' After a mismatch, sPasswordHash is still the hash of "NoneSet", the value that
            ' stands for no password.
            Assert.Equal(HashPassword("NoneSet"), sPasswordHash)
            frm.txtNewPwd2.Text = "abc"
            frm.btnChangePassword.PerformClick()
            Assert.Equal(HashPassword("abc"), Registry.LocalMachine.OpenSubKey(cKey).GetValue("P1"))
            ' Two empty fields reset the hash to that of "NoneSet" and report success, so clearing
            ' the password is allowed.
            frm.txtNewPwd1.Text = ""
            frm.txtNewPwd2.Text = ""
            frm.btnChangePassword.PerformClick()
            Assert.Equal(HashPassword("NoneSet"), sPasswordHash)
            Assert.Equal("The password was changed successfully.", frm.lblMessage.Text)
        End Using
    End Sub

    <Fact>
    Public Sub ExclusionListAddsWholeNumbersOnceRemovesAndSaves()
        FreshStart(False)
        ' 9 is in the list before the form opens, so the form shows entries it did not add itself.
        aExclusionList.Add(9)
        Using frm As New frmAdministration
            frm.Show()
            ' Each input is typed into its own prompt. "seven" and "2.5" are refused, 12 and 3 are
            ' added, and "012" reads as 12, which is already present, so it is skipped. The list
            ' stays sorted.
            For Each sInput As String In {"seven", "2.5", "12", "3", "012"}
                Using New Dialogs(Function(f) Dialogs.Typed(f, sInput))
                    frm.btnAdd.PerformClick()
                End Using
            Next
            Assert.Equal({3, 9, 12}, frm.lstNumbers.Items.Cast(Of Integer)())
            ' Index 1 is 9. After removal the selection moves to 3, the entry before it.
            frm.lstNumbers.SetSelected(1, True)
            frm.btnRemove.PerformClick()
            Assert.Equal({3, 12}, frm.lstNumbers.Items.Cast(Of Integer)())
            Assert.Equal(3, frm.lstNumbers.SelectedItem)
            frm.btnSave1.PerformClick()
        End Using
        ' Save writes one number per line and also replaces aExclusionList with the form's list.
        Assert.Equal({"3", "12"}, File.ReadAllLines(cDataPath & "Exclusions.txt"))
        Assert.Equal(New Object() {3, 12}, aExclusionList.ToArray())
    End Sub
End Class
