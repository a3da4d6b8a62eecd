Imports System.IO
Imports Microsoft.Win32

Module modMain

    'These are the registry keys used for the application
    Private Const cActivationKey As String = "Software\WELMETIA\VirtualBingo"

    'This is the product code for the activation routines
    Private Const cProductCode As String = "740"

    Public Const cConfirmNewGamePrompt As String = "Are you sure you want to start a new game?"

    'This enumeration lists the various Windows API flags
    'that can be used to control the playing of a sound
    Private Enum PlaySoundFlags
        Sync = &H0
        Async = &H1
        [Loop] = &H8
        NoStop = &H10
        NoDefault = &H2
    End Enum

    Public aExclusionList As New ArrayList
    Public cDataPath As String = Application.StartupPath & "\Data\"

    Public lDrawNumber As Integer = 0
    Public iGameNumber As Integer = 0
    Public iCallerBoardHeightPercent As Integer = 0

    Public bActivated As Boolean = False   'Is the system activated?
    Public bSingleSoundPlayed As Boolean = False

    'These are the default storage items for the registry
    Public lDrawingTime As Integer
    Public lBingoDrawingTime As Integer
    Public sPasswordHash As String
    Public lMinNumber As Integer
    Public lMaxNumber As Integer
    Public lBallCount As Integer
    Public lBallSize As Integer
    Public lWinningBallSize As Integer
    Public lFontSize As Integer
    Public lWinningFontSize As Integer
    Public lAutoDrawDelay As Integer

    Public bAntiAlias As Boolean
    Public bRemoveDrawnNumbers As Boolean
    Public bSound As Boolean
    Public bSingleSound As Boolean
    Public bWinningSound As Boolean
    Public bConfirmNewGame As Boolean
    Public bPermanentExclude As Boolean
    Public bAutoDraw As Boolean

    Public iGameType As Integer

    Public Const DWG_MAX_MIN As Integer = 1
    Public Const DWG_MAX_MAX As Integer = 99999
    Public Const DWG_MIN_MIN As Integer = 1
    Public Const DWG_MIN_MAX As Integer = 99999

    Private Declare Ansi Function PlaySound Lib "WINMM.DLL" Alias "sndPlaySoundA" (ByVal lpszSoundName As String, ByVal uFlags As Integer) As Integer

    Public frmMain As frmMain

    Public Sub Main()
        'We must check to be sure that this application hasn't already been started
        Dim strProcessName As String = System.Diagnostics.Process.GetCurrentProcess.MainModule.ModuleName
        Dim p() As System.Diagnostics.Process
        Dim strProcessWithoutExtension As String = Path.GetFileNameWithoutExtension(strProcessName)
        p = System.Diagnostics.Process.GetProcessesByName(strProcessWithoutExtension)

        If p.Length > 1 Then
            MsgBox("Sorry, you can only run one instance of this application at a time." & _
            "  This protects the configuration settings.", MsgBoxStyle.OkOnly)
            Application.Exit()
        Else
            Xceed.SmartUI.Licenser.LicenseKey = "YOUR-SMARTUI-LICENSE-KEY"
            Xceed.Editors.Licenser.LicenseKey = "YOUR-EDITORS-LICENSE-KEY"

            'Check the activation and load of activation data
            CheckActivation()

            'Load the settings from the registry
            If LoadSettings() = True Then
                'Create a new instance of the main application object
                frmMain = New frmMain
                'Run the application from this new instance
                Application.Run(frmMain)
                SaveGameType()
            Else
                'Error loading data from the registry
                MsgBox("There has been an error reading the registry data for this application." & _
                "  Please uninstall and reinstall the application (this will reset the registry keys).", MsgBoxStyle.Critical)
            End If
        End If

        p = Nothing
    End Sub

#Region "Registry Handling"

    Public Function LoadSettings() As Boolean
        '------------------------------------------------
        'Set these values only if they don't already
        'exist in the registry
        '------------------------------------------------
        Dim rKey As RegistryKey

        Try
            rKey = Registry.LocalMachine.OpenSubKey(cActivationKey, True)
            'CheckActivation may have created the key already, so a key without P1 gets the defaults too
            If rKey Is Nothing OrElse rKey.GetValue("P1") Is Nothing Then
                If rKey IsNot Nothing Then rKey.Close()
                rKey = Registry.LocalMachine.CreateSubKey(cActivationKey)
                rKey.SetValue("P1", HashPassword("NoneSet"))
                rKey.SetValue("P2", 1)
                rKey.SetValue("P3", 1800)
                rKey.SetValue("P4", 50)
                rKey.SetValue("P5", 15)
                rKey.SetValue("P6", 125.0)
                rKey.SetValue("P7", 28)
                rKey.SetValue("P8", True)
                rKey.SetValue("P9", True)
                rKey.SetValue("P10", 0)
                rKey.SetValue("P11", 30)
                rKey.SetValue("P12", 5)
                rKey.SetValue("P13", 450.0)
                rKey.SetValue("P14", 124)
                rKey.SetValue("P15", True)
                rKey.SetValue("P16", False)
                rKey.SetValue("P17", False)
                rKey.SetValue("P18", True)
                rKey.SetValue("P19", False)
                rKey.SetValue("P20", False)
                rKey.SetValue("P21", 5)
            End If

            'Set application values from the values in the registry
            sPasswordHash = rKey.GetValue("P1")
            lMinNumber = rKey.GetValue("P2")
            lMaxNumber = rKey.GetValue("P3")
            lBallCount = rKey.GetValue("P4")
            lDrawingTime = rKey.GetValue("P5")
            lBallSize = rKey.GetValue("P6")
            lFontSize = rKey.GetValue("P7")
            bAntiAlias = rKey.GetValue("P8")
            bSound = rKey.GetValue("P9")
            iGameType = rKey.GetValue("P10")
            iCallerBoardHeightPercent = rKey.GetValue("P11")
            lBingoDrawingTime = rKey.GetValue("P12")
            lWinningBallSize = rKey.GetValue("P13")
            lWinningFontSize = rKey.GetValue("P14")
            bConfirmNewGame = rKey.GetValue("P15")
            bRemoveDrawnNumbers = rKey.GetValue("P16")
            bPermanentExclude = rKey.GetValue("P17")
            bWinningSound = rKey.GetValue("P18")
            bSingleSound = rKey.GetValue("P19")
            bAutoDraw = rKey.GetValue("P20")
            lAutoDrawDelay = rKey.GetValue("P21")

            LoadSettings = True

            'Load the exclusion list from the data file
            LoadExclusionList()

        Catch ex As Exception
            Return False
        Finally
            If rKey IsNot Nothing Then rKey.Close()
        End Try
    End Function

    Private Sub LoadExclusionList()
        Dim sNumber As String

        Try
            If File.Exists(cDataPath & "Exclusions.txt") Then
                Dim fReader As StreamReader = New StreamReader(cDataPath & "Exclusions.txt")
                Do
                    sNumber = fReader.ReadLine
                    If IsNumeric(sNumber) Then
                        aExclusionList.Add(CInt(sNumber))
                    Else
                        Exit Do
                    End If
                Loop
                fReader.Close()
            End If
        Catch e As Exception
            'No exclusions – return empty list
        End Try
    End Sub

    Public Sub AppendExclusionList(ByVal Number As Integer)
        'Add the number to the current exclusion list
        aExclusionList.Add(Number)

        'Add the number to the current file (this will be overwritten when and if a save is executed)
        Try
            Dim fWriter As New StreamWriter(cDataPath & "Exclusions.txt", True)
            fWriter.WriteLine(Number)
            fWriter.Flush()
            fWriter.Close()
            fWriter = Nothing
        Catch ex As Exception
            'Do nothing
        End Try
    End Sub

    Public Function SaveExclusionList() As Boolean
        Dim i As Integer
        Dim iMax As Integer

        iMax = aExclusionList.Count - 1

        Try
            If File.Exists(cDataPath & "Exclusions.new") Then
                Kill(cDataPath & "Exclusions.new")
            End If

            Dim fWriter As New StreamWriter(cDataPath & "Exclusions.new", False)
            For i = 0 To iMax
                fWriter.WriteLine(aExclusionList.Item(i))
            Next

            fWriter.Flush()
            fWriter.Close()
            fWriter = Nothing

            If File.Exists(cDataPath & "Exclusions.old") Then
                Kill(cDataPath & "Exclusions.old")
            End If

            If File.Exists(cDataPath & "Exclusions.txt") Then
                Rename(cDataPath & "Exclusions.txt", cDataPath & "Exclusions.old")
            End If

            Rename(cDataPath & "Exclusions.new", cDataPath & "Exclusions.txt")
        Catch e As Exception
            Return False
        End Try

        Return True
    End Function

    Public Sub SaveSettings()
        '--------------------------------------------------
        '----------IMPORTANT-------------------------------
        'When numbers in the settings area are added or
        'rearranged all of these names must be modified
        'HKLM\Software\WELMETIA\VirtualBingo
        '--------------------------------------------------
        ' *P1 – sPasswordHash
        ' *P2 – lMinNumber
        ' *P3 – lMaxNumber
        ' *P4 – lBallCount
        ' *P5 – lDrawingTime
        ' *P6 – lBallSize
        ' *P7 – lFontSize
        ' *P8 – bAntiAlias
        ' *P9 – bSound
        'P10 – Game Type (iGameType)
        ' *P11 – iCallerBoardHeightPercent
        ' *P12 – lBingoDrawingTime
        ' *P13 – lWinningBallSize
        ' *P14 – lWinningFontSize
        ' *P15 – bConfirmNewGame
        ' *P16 – bRemoveDrawnNumbers
        ' *P17 – bPermanentExclude
        ' *P18 – bWinningSound
        ' *P19 - bSingleSound
        ' *P20 - bAutoDraw
        ' *P21 - lAutoDrawDelay
        '---------------------------------------------------


        Dim rKey As RegistryKey

        Try
            rKey = Registry.LocalMachine.OpenSubKey(cActivationKey, True)
            rKey.SetValue("P2", lMinNumber)
            rKey.SetValue("P3", lMaxNumber)
            rKey.SetValue("P4", lBallCount)
            rKey.SetValue("P5", lDrawingTime)
            rKey.SetValue("P6", lBallSize)
            rKey.SetValue("P7", lFontSize)
            rKey.SetValue("P8", bAntiAlias)
            rKey.SetValue("P9", bSound)
            rKey.SetValue("P11", iCallerBoardHeightPercent)
            rKey.SetValue("P12", lBingoDrawingTime)
            rKey.SetValue("P13", lWinningBallSize)
            rKey.SetValue("P14", lWinningFontSize)
            rKey.SetValue("P15", bConfirmNewGame)
            rKey.SetValue("P16", bRemoveDrawnNumbers)
            rKey.SetValue("P17", bPermanentExclude)
            rKey.SetValue("P18", bWinningSound)
            rKey.SetValue("P19", bSingleSound)
            rKey.SetValue("P20", bAutoDraw)
            rKey.SetValue("P21", lAutoDrawDelay)
        Catch ex As Exception
            MsgBox("There has been a problem saving your changes to the registry.  Please close the application, restart it, and try again.  If this fails you may need to reinstall the application.", MsgBoxStyle.Critical)
        Finally
            If rKey IsNot Nothing Then rKey.Close()
        End Try
    End Sub

    Public Function HashPassword(ByVal Password As String) As String
        Dim cBytes As Byte()
        cBytes = ConvertStringToByteArray(Password)

        Dim cByHash() As Byte
        cByHash = CType(System.Security.Cryptography.CryptoConfig.CreateFromName("MD5"), System.Security.Cryptography.HashAlgorithm).ComputeHash(cBytes)

        Return System.BitConverter.ToString(cByHash)
    End Function

    Public Sub ChangePassword(ByVal NewPassword As String)
        Dim rKey As RegistryKey
        sPasswordHash = HashPassword(NewPassword)

        rKey = Registry.LocalMachine.OpenSubKey(cActivationKey, True)

        Try
            rKey.SetValue("P1", sPasswordHash)
        Catch ex As Exception
            MsgBox("There has been a problem saving your change to the registry.  Please close the application, restart it, and try again.  If this fails you may need to reinstall the application.", MsgBoxStyle.Critical)
        Finally
            If rKey IsNot Nothing Then rKey.Close()
        End Try
    End Sub

    Public Sub SaveGameType()
        Dim rKey As RegistryKey

        rKey = Registry.LocalMachine.OpenSubKey(cActivationKey, True)

        Try
            rKey.SetValue("P10", iGameType)
        Catch ex As Exception
        Finally
            If rKey IsNot Nothing Then rKey.Close()
        End Try
    End Sub

#End Region

    Public Function ConvertStringToByteArray(ByVal s As String) As Byte()
        Return (New System.Text.UnicodeEncoding).GetBytes(s)
    End Function

    Public Sub PlayRandomSound()
        Dim ifile As Integer
        Dim sfile As String

        If bSingleSound = False Or (bSingleSound = True And bSingleSoundPlayed = False) Then
            bSingleSoundPlayed = True

            ifile = CInt(Rnd() * 9)
            sfile = Application.StartupPath & "\S" & CStr(ifile) & ".wav"
            Try
                Call PlaySound(sfile, PlaySoundFlags.Async)
            Catch f As Exception
            End Try
        End If
    End Sub

    Public Sub PlayWinningSound()
        Dim sfile As String

        sfile = Application.StartupPath & "\Winning.wav"
        Try
            Call PlaySound(sfile, PlaySoundFlags.Async)
        Catch f As Exception
        End Try
    End Sub

    Public Function GetRandomNumber(ByVal lMin As Integer, ByVal lMax As Integer) As Integer
        'prepare the random number generator
        Randomize()

        'Return the bounded random number
        Return CInt(Math.Floor((lMax - lMin + 1) * Rnd())) + lMin
    End Function

    Public Function GetBingoNumber(ByVal iNumber As Integer) As String
        Dim cBingoLetter As Char

        Select Case iNumber
            Case 1 To 15
                cBingoLetter = "B"c
            Case 16 To 30
                cBingoLetter = "I"c
            Case 31 To 45
                cBingoLetter = "N"c
            Case 46 To 60
                cBingoLetter = "G"c
            Case 61 To 75
                cBingoLetter = "O"c
        End Select
        Return CStr(cBingoLetter) & CStr(iNumber)
    End Function

    Public Sub LogEntry(ByVal WinNum As String)
        Dim fname As String
        Dim cLogPath As String = Application.StartupPath & "\Logs\"
        Dim sGameType As String
        Dim mFile As StreamWriter
        Dim sEntry As String

        fname = Now.Year & "-" & Now.Month & "-" & Now.Day & ".txt"

        Try
            If iGameType = 0 Then
                sGameType = "Single Number Drawing"
            Else
                sGameType = "Bingo"
            End If

            If Not Directory.Exists(cLogPath) Then
                Directory.CreateDirectory(cLogPath)
            End If

            sEntry = Now.ToShortDateString & " " & Now.ToLongTimeString & ", Game #: " & _
            iGameNumber & ", Type: " & sGameType & ", Sequence #: " & lDrawNumber & ", Winning #: " & WinNum

            If File.Exists(cLogPath & fname) Then
                mFile = File.AppendText(cLogPath & fname)
            Else
                mFile = File.CreateText(cLogPath & fname)
            End If

            mFile.WriteLine(sEntry)
            mFile.Flush()
            mFile.Close()
        Catch f As Exception

        Finally
            mFile = Nothing
        End Try
    End Sub

#Region "Activation Functions"

    ''' ''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' This function checks to evaluate application
    ''' Activation status when the application loads.  Many
    ''' of the variables are module-level values.
    ''' ''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub CheckActivation()
        Dim activating As New Activation.Activation

        'Must have trival values or the output must go back 
        'as a byref value
        activating.RegistryKey = cActivationKey

        'Load the registry data into memory
        activating.LoadSettingsFromRegistry()

        'Validate whether or not the product meets requirements
        bActivated = activating.ValidateActivation(cProductCode)

        'Always destroy objects when finished with them.
        'They hog up memory until they die a natural death
        ' which sometimes takes too long
        activating = Nothing

    End Sub

    ''' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    ''' This function is invoked when the application is under the
    ''' trial period, the trial period is over, the actiovation is
    ''' invalid, or if activation is expired.
    ''' '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Public Sub ShowActivationForm()
        Dim activate As New Activation.frmActivate

        'Set all static values for the activation form
        activate.RegistryKey = cActivationKey
        activate.ProductCode = cProductCode

        'Load data from the registry into memory
        activate.LoadActivationData()

        'Show the form to go through the activation
        Call activate.ShowDialog()

    End Sub

#End Region
End Module
