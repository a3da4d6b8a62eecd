Imports Microsoft.Win32
Imports System.Security.Cryptography
Imports System.Text

''' <summary>
''' Holds a serial number, an installation code and an activation code, loads and stores them in the
''' registry, and treats the product as activated only when the activation code equals a hash built
''' from the other values.
''' </summary>
Public Class Activation

    Private mActivationCode As String
    Private mInstallationCode As String
    Private mSerialNumber As String
    Private mProductCode As String
    Private mSerialNumberCounter As String
    Private mRegistryKey As String
    Private mWindowsProductID As String
    ''' <summary>
    ''' Default subkey under HKEY_LOCAL_MACHINE; set RegistryKey before loading or saving to use
    ''' another location.
    ''' </summary>
    Private Const cDefaultKey As String = "Software\WELMETIA\DrawingNumberGenerator"

    ''' <summary>
    ''' UnicodeEncoding gives UTF-16 little-endian bytes, so "A" becomes two bytes, 0x41 0x00, and
    ''' every hash depends on this encoding.
    ''' </summary>
    Private Function StringToByteArray(ByVal s As String) As Byte()
        Return (New UnicodeEncoding).GetBytes(s)
    End Function

    ''' <summary>
    ''' Base64 of the 16-byte MD5 result is always a 24-character string ending in "==".
    ''' </summary>
    Private Function ByteArrayToString(ByVal b() As Byte) As String
        Return Convert.ToBase64String(b)
    End Function


    Public Property RegistryKey() As String
        Get
            Return mRegistryKey
        End Get
        Set(ByVal Value As String)
            mRegistryKey = Value
        End Set
    End Property

    Public Property InstallationCode() As String
        Get
            Return mInstallationCode
        End Get
        Set(ByVal Value As String)
            mInstallationCode = Value
        End Set
    End Property

    Public Property SerialNumber() As String
        Get
            Return mSerialNumber
        End Get
        Set(ByVal Value As String)
            mSerialNumber = Value
            ' A 12-character serial such as "123456789012" splits into product code "123" and
            ' counter "456789012"; any other length, including empty, resets both to zeros.
            If Len(mSerialNumber) = 12 Then
                mProductCode = Left(mSerialNumber, 3)
                mSerialNumberCounter = Right(mSerialNumber, 9)
            Else
                mProductCode = "000"
                mSerialNumberCounter = "000000000"
            End If
        End Set
    End Property

    Public ReadOnly Property ProductCode() As String
        Get
            Return mProductCode
        End Get
    End Property

    Public ReadOnly Property SerialNumberCounter() As String
        Get
            Return mSerialNumberCounter
        End Get
    End Property

    Public Property ActivationCode() As String
        Get
            Return mActivationCode
        End Get
        Set(ByVal Value As String)
            mActivationCode = Value
        End Set
    End Property

    Public Property WindowsProductID() As String
        Get
            Return mWindowsProductID
        End Get
        Set(ByVal Value As String)
            mWindowsProductID = Value
        End Set
    End Property

    Public Sub New()
        mRegistryKey = cDefaultKey
        mSerialNumber = ""
        mProductCode = ""
        mSerialNumberCounter = ""
        mInstallationCode = ""
        mActivationCode = ""
    End Sub

    Public Function LoadSettingsFromRegistry() As Boolean
        Dim oReg As Microsoft.Win32.RegistryKey
        Dim iOK As Boolean

        ' The Windows product ID is read first because GenerateInstallationCode below hashes it;
        ' the success flag returned here is ignored.
        GetWinProductIDFromRegistry(mWindowsProductID)

        iOK = True

        Try

            ' Opening HKLM for writing may be refused without administrator rights; then oReg
            ' stays Nothing, the next block throws on GetValue, and the method returns False.
            oReg = Registry.LocalMachine.OpenSubKey(mRegistryKey, True)

            If oReg Is Nothing Then
                oReg = Registry.LocalMachine.CreateSubKey(mRegistryKey)
            End If

        Catch ex As Exception
            iOK = False
        End Try

        Try
            ' Assigned through the property rather than the field so the product code and counter
            ' are derived as well.
            SerialNumber = oReg.GetValue("SerialNumber", "")
            mActivationCode = oReg.GetValue("ActivationCode", "")
            mInstallationCode = oReg.GetValue("InstallationCode", "")

            ' Missing values are written back with placeholders so the next load finds them.
            If mSerialNumber = "" Then
                oReg.SetValue("SerialNumber", "000000000000")
                SerialNumber = "000000000000"
            End If

            If mActivationCode = "" Then
                oReg.SetValue("ActivationCode", "NOTACTIVATED")
                mActivationCode = "NOTACTIVATED"
            End If

            ' The installation code is generated only when none is stored, so an older code stays
            ' in place even if the Windows product ID later differs; VerifyInstallationCode
            ' detects that mismatch.
            If mInstallationCode = "" Then
                GenerateInstallationCode()
                oReg.SetValue("InstallationCode", mInstallationCode)
            End If

        Catch ex As Exception
            iOK = False
        Finally
            oReg = Nothing
        End Try

        Return iOK

    End Function

    Private Function GetWinProductIDFromRegistry(ByRef ProductID As String) As Boolean
        Dim oReg As Microsoft.Win32.RegistryKey
        Dim iOK As Boolean
        iOK = True

        Try
            oReg = Registry.LocalMachine.OpenSubKey("SOFTWARE\Microsoft\Windows NT\CurrentVersion", False)

            If oReg Is Nothing Then
                iOK = False
                ProductID = ""
                Exit Try
            End If

            ' A missing ProductId value yields the fixed fallback string instead of empty, so the
            ' flag turns False only when the stored value is itself empty.
            ProductID = oReg.GetValue("ProductId", "1fdsmwi0vc82ndsow8m38")

            If ProductID = "" Then
                iOK = False
            End If

        Catch ex As Exception
            ProductID = "1fdsmwi0vc82ndsow8m38"
            iOK = False
        End Try

        Return iOK
    End Function

    Public Function VerifyInstallationCode() As Boolean
        ' True only when the stored installation code equals the hash of the current Windows
        ' product ID, which ties the installation to that ID.
        If mInstallationCode = GetHash(mWindowsProductID) Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function ValidateActivation(ByVal ActualProductCode As String) As Boolean
        ' VB's And does not short-circuit, so all three checks run; the product code must match
        ' the caller's exactly.
        If mActivationCode = GetActivationHash() And _
         mProductCode = ActualProductCode And _
         VerifyInstallationCode() Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Function SaveSettingsToRegistry() As Boolean
        Dim iOK As Boolean
        Dim oReg As Microsoft.Win32.RegistryKey
        iOK = True

        Try
            ' Assumes the subkey already exists, as after LoadSettingsFromRegistry; otherwise
            ' SetValue throws and the result is False. The installation code is not written here.
            oReg = Registry.LocalMachine.OpenSubKey(mRegistryKey, True)

            oReg.SetValue("SerialNumber", mSerialNumber)
            oReg.SetValue("ActivationCode", mActivationCode)

        Catch ex As Exception
            iOK = False
        Finally
            oReg = Nothing
        End Try

        Return iOK
    End Function


    Public Sub GenerateActivationCode()
        ' Uses the current installation code, product code and serial number, so set or load those
        ' first.
        mActivationCode = GetActivationHash()
    End Sub

    Private Sub GenerateInstallationCode()
        mInstallationCode = GetHash(mWindowsProductID)
    End Sub

    Private Function GetActivationHash() As String
        ' Changing any part of this concatenation or its order makes every previously issued
        ' activation code fail ValidateActivation.
        Return GetHash(mInstallationCode & "2fdso1mx81-" & mProductCode & "-5f1a95a2mf" & mSerialNumber)
    End Function

    Private Function GetHash(ByVal seed As String) As String
        ' The same seed always yields the same Base64 MD5 string, which is what the comparisons
        ' above rely on.
        Dim provider As New MD5CryptoServiceProvider
        Dim hash(), btemp() As Byte

        btemp = StringToByteArray(seed)
        hash = provider.ComputeHash(btemp)

        provider.Clear()
        provider = Nothing

        Return ByteArrayToString(hash)
    End Function

End Class
