Imports System.Reflection
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Text

''' <summary>
''' The program's choices kept between runs: output options, the folders last used and the
''' signing certificate. The PFX password is kept only when PFXSaveEncryptedPassword is set, and
''' then encrypted for the current user.
''' </summary>
Public Class classSettings
    ''' <summary>
    ''' GetSettings and SaveSettings both store under this program name and the "Settings" section,
    ''' so a value is found again only under the same key name in both methods.
    ''' </summary>
    Private ReadOnly AppName As String = My.Application.Info.AssemblyName
    Private Const Section As String = "Settings"

    Public Property OutputFolder As String = ""
    Public Property OutputSuffix As String = "_Signed"
    Public Property InputFolder As String = ""
    Public Property PFXFolder As String = ""
    ''' <summary>
    ''' Holds the text that classCertificateIdentifier.ToString gives: thumbprint, location and
    ''' store joined by "|". Its text constructor parses that back.
    ''' </summary>
    Public Property Identifier As String = ""
    Public Property RadioButtonWindowsCertficateStoreChecked As Boolean = True
    ''' <summary>
    ''' Both store choices are kept as their integer values, so StoreName.My is saved as a number
    ''' and converted back with CInt.
    ''' </summary>
    Public Property StoreNameSelection As StoreName = StoreName.My
    Public Property StoreLocationSelection As StoreLocation = StoreLocation.CurrentUser
    Public Property PFXCertificateFile As String = ""
    ''' <summary>
    ''' Held as plain text while running; only SaveSettings encrypts it, and only when
    ''' PFXSaveEncryptedPassword is set.
    ''' </summary>
    Public Property PFXCertificateFilePassword As String = ""
    Public Property PFXSaveEncryptedPassword As Boolean = False

    ''' <summary>
    ''' Loads the saved settings; what was never saved keeps its default.
    ''' </summary>
    Public Sub GetSettings()
        ' One Try covers every read, so a failure such as unparseable Boolean text or a password
        ' that cannot be decrypted stops the load there and leaves the remaining properties as
        ' they were.
        Try
            OutputFolder = GetSetting(AppName, Section, "OutputFolder", OutputFolder)
            OutputSuffix = GetSetting(AppName, Section, "OutputSuffix", OutputSuffix)
            InputFolder = GetSetting(AppName, Section, "InputFolder", InputFolder)
            PFXFolder = GetSetting(AppName, Section, "PFXFolder", PFXFolder)
            Identifier = GetSetting(AppName, Section, "Identifier", Identifier)
            RadioButtonWindowsCertficateStoreChecked = CBool(GetSetting(AppName, Section, "RadioButtonWindowsCertficateStoreChecked", RadioButtonWindowsCertficateStoreChecked.ToString))
            StoreNameSelection = CInt(GetSetting(AppName, Section, "StoreNameSelection", CInt(StoreNameSelection).ToString))
            StoreLocationSelection = CInt(GetSetting(AppName, Section, "StoreLocationSelection", CInt(StoreLocationSelection).ToString))
            PFXCertificateFile = GetSetting(AppName, Section, "PFXCertificateFile", PFXCertificateFile)
            ' Read before the password so the next check uses the saved choice rather than the
            ' default False.
            PFXSaveEncryptedPassword = CBool(GetSetting(AppName, Section, "PFXSaveEncryptedPassword", PFXSaveEncryptedPassword.ToString))
            Dim password As String = GetSetting(AppName, Section, "PFXCertificateFilePassword", "")
            If PFXSaveEncryptedPassword AndAlso password <> "" Then
                ' Reverses SaveSettings: Base64 text to bytes, DPAPI Unprotect under the current
                ' user's scope with no extra entropy, then UTF-8 text. Another Windows user cannot
                ' decrypt it and lands in the Catch.
                PFXCertificateFilePassword = Encoding.UTF8.GetString(ProtectedData.Unprotect(Convert.FromBase64String(password), Nothing, DataProtectionScope.CurrentUser))
            End If
        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Keeps the settings. Without PFXSaveEncryptedPassword any saved password is blanked.
    ''' </summary>
    Public Sub SaveSettings()
        Try
            SaveSetting(AppName, Section, "OutputFolder", OutputFolder)
            SaveSetting(AppName, Section, "OutputSuffix", OutputSuffix)
            SaveSetting(AppName, Section, "InputFolder", InputFolder)
            SaveSetting(AppName, Section, "PFXFolder", PFXFolder)
            SaveSetting(AppName, Section, "Identifier", Identifier)
            SaveSetting(AppName, Section, "RadioButtonWindowsCertficateStoreChecked", RadioButtonWindowsCertficateStoreChecked.ToString)
            SaveSetting(AppName, Section, "StoreNameSelection", CInt(StoreNameSelection).ToString)
            SaveSetting(AppName, Section, "StoreLocationSelection", CInt(StoreLocationSelection).ToString)
            SaveSetting(AppName, Section, "PFXCertificateFile", PFXCertificateFile)
            SaveSetting(AppName, Section, "PFXSaveEncryptedPassword", PFXSaveEncryptedPassword.ToString)
            ' Starting empty means that when saving is off, or the password is empty, ""
            ' overwrites any password saved in an earlier run.
            Dim password As String = ""
            If PFXSaveEncryptedPassword AndAlso PFXCertificateFilePassword <> "" Then
                ' The UTF-8 bytes are encrypted with Protect for the current user and turned into
                ' Base64 so they fit a string setting.
                password = Convert.ToBase64String(ProtectedData.Protect(Encoding.UTF8.GetBytes(PFXCertificateFilePassword), Nothing, DataProtectionScope.CurrentUser))
            End If
            SaveSetting(AppName, Section, "PFXCertificateFilePassword", password)
        Catch ex As Exception
            ' A failed save is only logged; settings written before the failure stay written.
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message)
        End Try
    End Sub
End Class
