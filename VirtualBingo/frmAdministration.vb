''' <summary>
''' Loads the shared game settings into the form's text boxes, check boxes and radio buttons, lets
''' the user edit them, and writes them all back through SaveSettings only after every range check
''' passes. Ball sizes are shown at one fifth of their stored value and multiplied by five on save.
''' A separate list box holds the excluded numbers: it is filled from aExclusionList on load, edited
''' by the Add and Remove buttons, and copied back and saved during Save only if an edit set
''' bExclusionListManipulated. Password changes take effect at once and do not go through Save.
''' </summary>
Public Class frmAdministration
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

#End Region

    ''' <summary>
    ''' The exclusion list is read from aExclusionList only here, so later edits live only in
    ''' lstNumbers until a successful save copies them back.
    ''' </summary>
    Private Sub frmAdministration_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Interrogate variables and store into the corresponding text fields.
        GetCurrentValues()

        'Update individual numbers
        FillExclusionList()
    End Sub

    Private Sub GetCurrentValues()
        'Get and display current minimum and maximum
        txtCurrentMaximum.Text = CStr(lMaxNumber)
        txtCurrentMinimum.Text = CStr(lMinNumber)
        txtNewMinimum.Text = txtCurrentMinimum.Text
        txtNewMaximum.Text = txtCurrentMaximum.Text

        txtBallCount.Text = CStr(lBallCount)
        ' Stored sizes are five times what the user sees, e.g. lBallSize 50 shows as 10. This is
        ' floating division, so a stored 52 would show as 10.4, which the whole-number check
        ' rejects on save until it is edited.
        txtBallSize.Text = CStr(lBallSize / 5)
        txtWinningBallSize.Text = CStr(lWinningBallSize / 5)
        txtDrawingTime.Text = CStr(lDrawingTime)
        txtBingoDrawingTime.Text = CStr(lBingoDrawingTime)
        txtFontSize.Text = CStr(lFontSize)
        txtWinningFontSize.Text = CStr(lWinningFontSize)
        txtCallerBoardHeight.Text = CStr(iCallerBoardHeightPercent)
        txtAutoDrawDelay.Text = CStr(lAutoDrawDelay)

        chkAntiAlias.Checked = bAntiAlias
        chkSound.Checked = bSound
        chkSingleSound.Checked = bSingleSound
        chkWinningSound.Checked = bWinningSound
        chkAutoDraw.Checked = bAutoDraw

        'Set radio buttons as needed
        If bRemoveDrawnNumbers = False Then
            rbDuplicates.Checked = True
            rbNewGame.Checked = False
            rbPermanent.Checked = False
        End If

        If bRemoveDrawnNumbers = True And bPermanentExclude = False Then
            rbDuplicates.Checked = False
            rbNewGame.Checked = True
            rbPermanent.Checked = False
        End If

        If bRemoveDrawnNumbers = True And bPermanentExclude = True Then
            rbDuplicates.Checked = False
            rbNewGame.Checked = False
            rbPermanent.Checked = True
        End If

        chkConfirmNewGame.Checked = bConfirmNewGame
    End Sub

    Private Sub btnChangePassword_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangePassword.Click
        ' Two matching empty entries store the literal "NoneSet" rather than an empty password.
        ' The success message is shown as soon as ChangePassword returns.
        If txtNewPwd1.Text = txtNewPwd2.Text Then
            If Len(txtNewPwd1.Text) = 0 Then
                ChangePassword("NoneSet")
            Else
                ChangePassword(txtNewPwd1.Text)
            End If

            SetMessage("The password was changed successfully.", False)
        Else
            SetMessage("The passwords do not match.", True)
        End If
    End Sub
    ''' <summary>
    ''' Every validator reports through here and each call overwrites the label, so only the most
    ''' recent message stays visible.
    ''' </summary>
    Private Sub SetMessage(ByVal Message As String, ByVal ErrorFlag As Boolean)
        'shows the message, in red when it is an error
        lblMessage.Text = Message
        lblMessage.Visible = True
        If ErrorFlag = True Then
            lblMessage.ForeColor = System.Drawing.Color.Red
        Else
            lblMessage.ForeColor = System.Drawing.Color.Blue
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave1.Click, btnSave2.Click, btnSave3.Click
        ' VB's And does not short-circuit, so every validator runs and each failing one sets the
        ' message. The one left showing is the last failure in this order, e.g. a bad ball count
        ' and a bad font size leave the font size message.
        If ValidateMaximumNumber() And ValidateMinimumNumber() And _
        ValidateMaxGRTMin() And ValidateBallCount() And _
        ValidateBallSize() And ValidateWinningBallSize() And ValidateDrawingTime() And _
        ValidateBingoDrawingTime() And ValidateFontSize() And ValidateWinningFontSize() And _
        ValidateCallerBoardHeight() And ValidateAutoDrawDelay() Then
            lMaxNumber = CLng(txtNewMaximum.Text)
            lMinNumber = CLng(txtNewMinimum.Text)
            lBallCount = CLng(txtBallCount.Text)
            ' Reverses the display scaling, e.g. an entered 10 is stored as 50.
            lBallSize = CInt(5.0 * CLng(txtBallSize.Text))
            lWinningBallSize = CInt(5.0 * CLng(txtWinningBallSize.Text))
            lDrawingTime = CLng(txtDrawingTime.Text)
            lBingoDrawingTime = CLng(txtBingoDrawingTime.Text)
            lFontSize = CLng(txtFontSize.Text)
            lWinningFontSize = CLng(txtWinningFontSize.Text)
            lAutoDrawDelay = CLng(txtAutoDrawDelay.Text)
            bAntiAlias = chkAntiAlias.Checked
            bSound = chkSound.Checked
            bSingleSound = chkSingleSound.Checked
            bWinningSound = chkWinningSound.Checked
            bConfirmNewGame = chkConfirmNewGame.Checked
            bAutoDraw = chkAutoDraw.Checked

            ' Either removal option turns on bRemoveDrawnNumbers, and only rbPermanent sets
            ' bPermanentExclude, matching the mapping in GetCurrentValues.
            bRemoveDrawnNumbers = rbNewGame.Checked Or rbPermanent.Checked

            bPermanentExclude = rbPermanent.Checked

            ' The text is converted implicitly to the variable's type. It has already been checked
            ' to be a whole number from 0 to 100.
            iCallerBoardHeightPercent = txtCallerBoardHeight.Text

            SaveSettings()

            'Update exclusion list file
            If bExclusionListManipulated = True Then
                UpdateExclusionArrayAndSaveIt()
            End If

            SetMessage("Your changes has been saved!", False)
        End If
    End Sub

    Private Function ValidateMaximumNumber() As Boolean
        Return ValidateNumericRange("Maximum Number", _
            txtNewMaximum.Text, DWG_MAX_MIN, DWG_MAX_MAX)
    End Function

    Private Function ValidateMinimumNumber() As Boolean
        Return ValidateNumericRange("Minimum Number", _
            txtNewMinimum.Text, DWG_MIN_MIN, DWG_MIN_MAX)
    End Function

    Private Function ValidateBallCount() As Boolean
        Return ValidateNumericRange("Ball Count", _
            txtBallCount.Text, 1, 500)
    End Function

    Private Function ValidateBallSize() As Boolean
        Return ValidateNumericRange("Normal Ball Size", txtBallSize.Text, 1, 100)
    End Function

    Private Function ValidateWinningBallSize() As Boolean
        Return ValidateNumericRange("Winning Ball Size", txtWinningBallSize.Text, _
            1, 300)
    End Function

    Private Function ValidateDrawingTime() As Boolean
        Return ValidateNumericRange("Drawing Time", _
            txtDrawingTime.Text, 1, 300)
    End Function

    Private Function ValidateBingoDrawingTime() As Boolean
        Return ValidateNumericRange("Bingo Drawing Time", txtBingoDrawingTime.Text, _
            1, 300)
    End Function

    Private Function ValidateFontSize() As Boolean
        'Get font size from string and validate the range
        Return ValidateNumericRange("Font Size", txtFontSize.Text, 6, 288)
    End Function

    Private Function ValidateWinningFontSize() As Boolean
        Return ValidateNumericRange("Winning Font Size", txtWinningFontSize.Text, _
            6, 288)
    End Function

    Private Function ValidateCallerBoardHeight() As Boolean
        Return ValidateNumericRange("Caller Board Height", txtCallerBoardHeight.Text, _
            0, 100)
    End Function

    Private Function ValidateAutoDrawDelay() As Boolean
        Return ValidateNumericRange("Automatic Draw Delay", txtAutoDrawDelay.Text, 1, 500)
    End Function

    ''' <summary>
    ''' Returns True only when the text is numeric, lies within Minimum to Maximum inclusive, and
    ''' has no fractional part; any failure shows the shared error message. The comparisons convert
    ''' the string to a number, and CLng rounds, so "3.5" becomes 4, fails the equality and is
    ''' rejected, while "7" passes. On success the message label is left unchanged.
    ''' </summary>
    Public Function ValidateNumericRange(ByVal Name As String, ByVal Value As String, ByVal Minimum As Integer, ByVal Maximum As Integer) As Boolean
        Dim ReturnValue As Boolean = False
        Dim ErrorMessage As String = Name & ":  You must enter a whole number between " _
            & CStr(Minimum) & " and " & CStr(Maximum)

        If IsNumeric(Value) Then
            'It is a number, now check the range and see if it is an integer (no decimal)
            If Value >= Minimum And Value <= Maximum Then
                If Value = CLng(Value) Then
                    ReturnValue = True
                Else
                    SetMessage(ErrorMessage, True)
                End If
            Else
                SetMessage(ErrorMessage, True)
            End If
        Else
            'Not a number
            SetMessage(ErrorMessage, True)
        End If

        Return ReturnValue
    End Function

    ''' <summary>
    ''' Returns False without a message when either field is non-numeric, because the range
    ''' validators that run in the same expression have already reported that. Equal values fail,
    ''' e.g. 75 and 75.
    ''' </summary>
    Public Function ValidateMaxGRTMin() As Boolean
        'USED FOR CONFIRMING THAT MAXIMUM IS GRTR THAN THE MINIMUM
        'validates the information in the maximum and minimum
        'in the form frmAdministration.
        Dim blnValid As Boolean
        Dim ErrorMessage As String

        blnValid = False
        ErrorMessage = "The Maximum Number must be greater than the Minimum Number"

        If IsNumeric(txtNewMinimum.Text) And IsNumeric(txtNewMaximum.Text) Then
            If CLng(txtNewMaximum.Text) > CLng(txtNewMinimum.Text) Then
                blnValid = True
            Else
                SetMessage(ErrorMessage, True)
            End If
        End If

        Return blnValid
    End Function

    ''' <summary>
    ''' ToArray replaces the array that was declared, and Array.Sort orders the stored objects with
    ''' their default comparison before they are added to the list box.
    ''' </summary>
    Private Sub FillExclusionList()
        'Add list items and sort
        lstNumbers.BeginUpdate()

        Dim ArrayListCopy(aExclusionList.Count) As Object

        ArrayListCopy = aExclusionList.ToArray
        Array.Sort(ArrayListCopy)
        lstNumbers.Items.AddRange(ArrayListCopy)

        lstNumbers.EndUpdate()
    End Sub

    ''' <summary>
    ''' Set by Add and Remove and read by btnSave_Click to decide whether the exclusion list must be
    ''' saved.
    ''' </summary>
    Dim bExclusionListManipulated As Boolean = False

    Private Sub btnAdd_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        'Local variables
        Dim sInput As String
        Dim i As Integer

        ' Cancelling or entering non-numeric text fails the checks below, so nothing is added and
        ' no message is shown.
        sInput = InputBox("Please enter a number to add:", "Add Excluded Number")
        If IsNumeric(sInput) Then
            ' This keeps CInt below from overflowing on large or very negative input. Integer.MaxValue
            ' and Integer.MinValue themselves are rejected because both comparisons are strict.
            If sInput < Integer.MaxValue And sInput > Integer.MinValue Then
                ' Rejects fractions silently: CInt("4.5") gives 4, which does not equal 4.5.
                If CInt(sInput) = CDbl(sInput) Then
                    ' Matches on display text, and CStr(CInt(...)) normalizes the input, so "007"
                    ' is checked as "7". A number already in the list is ignored.
                    If lstNumbers.FindStringExact(CStr(CInt(sInput))) = -1 Then
                        'Add to list
                        lstNumbers.BeginUpdate()

                        lstNumbers.Items.Add(CInt(sInput))

                        'Sort...ugly...turn them into an integer array, sort it, and return.
                        Dim iUpper As Integer = lstNumbers.Items.Count - 1
                        Dim iSortedList(iUpper) As Integer

                        For i = 0 To iUpper
                            iSortedList(i) = CInt(lstNumbers.Items(i))
                        Next i

                        Array.Sort(iSortedList)

                        lstNumbers.Items.Clear()

                        For i = 0 To iUpper
                            lstNumbers.Items.Add(iSortedList(i))
                        Next i

                        lstNumbers.EndUpdate()
                        bExclusionListManipulated = True
                    End If
                End If 'whole number check
            End If 'integer max check
        End If 'numeric check
    End Sub

    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        If lstNumbers.SelectedItems.Count > 0 Then
            'Remove selected items
            Dim ctr As Integer
            Dim SelectedPrevIdx As Integer

            SelectedPrevIdx = -1 'no selected item (yet)

            ' Walks backwards so that RemoveAt does not shift the indices still to be checked.
            ' SelectedPrevIdx ends as the lowest removed index.
            For ctr = lstNumbers.Items.Count - 1 To 0 Step -1
                If lstNumbers.GetSelected(ctr) = True Then
                    lstNumbers.Items.RemoveAt(ctr)
                    'Remember the index of the last item removed
                    SelectedPrevIdx = ctr
                    bExclusionListManipulated = True
                End If
            Next ctr

            ' Removing indices 2 and 5 leaves SelectedPrevIdx at 2, so index 1 is selected. If
            ' index 0 was removed, the new first item is selected instead, provided any items
            ' remain.
            If SelectedPrevIdx > 0 Then
                'Select what's at the removed index minus 1.
                lstNumbers.SetSelected(SelectedPrevIdx - 1, True)
            ElseIf lstNumbers.Items.Count >= 1 Then
                'Select first item so they can't be left without anything selected
                lstNumbers.SetSelected(0, True)
            End If
        End If 'items selected to be removed
    End Sub

    ''' <summary>
    ''' Replaces the shared list with the list box items in their displayed sorted order, then
    ''' writes them out through SaveExclusionList.
    ''' </summary>
    Private Sub UpdateExclusionArrayAndSaveIt()
        'Copy the current items to the arraylist, then save it.
        aExclusionList.Clear()
        aExclusionList.AddRange(lstNumbers.Items)
        SaveExclusionList()
    End Sub
End Class
