' Runs a dialog for choosing the certificate used to sign, or in verify mode to verify, taken from
' a Windows certificate store or from a PFX file. Load restores the saved choices from
' CertificateSettings, finds the store of the last used certificate, fills the certificate combo
' and reselects that certificate by thumbprint; only then does it clear FormNotLoaded so most
' change handlers start reacting. Both sources feed certInfo, which is shown in the list view, and
' OK hands it to CertInfoVerify or CertInfoSelect and writes the dialog's state back to
' CertificateSettings.
Imports System.ComponentModel
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates

Public Class formCertificate
    ''' <summary>
    ''' Stays True until the end of Load; the store combo, certificate combo, store radio button and
    ''' filter checkbox handlers return early while it is set, so setting up controls in Load does
    ''' not reload the list repeatedly.
    ''' </summary>
    Private FormNotLoaded As Boolean = True
    ''' <summary>
    ''' The certificate currently displayed, set by UpdateCertificateInformation or
    ''' UpdatePFXCertificateInformation and Nothing when the PFX file can't be loaded; OK and the
    ''' PFX show button read it.
    ''' </summary>
    Private certInfo As classX509Certificate
    ''' <summary>
    ''' In verify mode every certificate is listed whatever its dates, OK skips the date and private
    ''' key checks, and the result goes to CertInfoVerify instead of CertInfoSelect.
    ''' </summary>
    Private Verify As Boolean
    Private Filename As String = ""

    ''' <summary>
    ''' The file name is only used for the window title in verify mode.
    ''' </summary>
    Sub New(verify As Boolean, Optional filename As String = "")
        InitializeComponent()
        Me.Verify = verify
        Me.Filename = filename
    End Sub

    Private Sub formCertificate_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' In verify mode the current-only filter is unticked and locked; GetCertificatesFromStore
        ' ignores it for Verify anyway.
        If (Verify) Then
            Me.LabelInstructions.Text = "Certificate information is not embedded in Signature node."
            If Filename <> "" Then
                Me.Text = "Select Certificate for " + Filename
            Else
                Me.Text = "Select Certificate"
            End If
            Me.CheckBoxShowShowCurrentOnly.Checked = False
            Me.CheckBoxShowShowCurrentOnly.Enabled = False
            Me.LabelShowExpiredNote.Text = "Note: Certificates with invalid date ranges displayed for verifying."
        Else
            Me.LabelInstructions.Text = "Select the digital certificate used for digital signature"
            Me.Text = "Digital Certificates"
        End If
        ' restore saved settings
        Me.RadioButtonWindowsCertificateStore.Checked = CertificateSettings.RadioButtonWindowsCertficateStoreChecked
        Me.RadioButtonPFXDigitalCertificateFile.Checked = Not CertificateSettings.RadioButtonWindowsCertficateStoreChecked
        ' A saved password is only restored when a PFX path was saved with it.
        If CertificateSettings.PFXCertificateFile <> "" Then
            Me.TextBoxPFXCertificateFile.Text = CertificateSettings.PFXCertificateFile
            If CertificateSettings.PFXCertificateFilePassword <> "" Then
                Me.TextBoxPFXCertificatePassword.Text = CertificateSettings.PFXCertificateFilePassword
            End If
        End If
        Me.CheckBoxSavePassword.Checked = CertificateSettings.PFXSaveEncryptedPassword

        With Me.ComboBoxStoreName
            .Items.Clear()
            .Items.Add(StoreName.My)
            .Items.Add(StoreName.AddressBook)
            .Items.Add(StoreName.CertificateAuthority)
            .Items.Add(StoreName.TrustedPeople)
            .Items.Add(StoreName.TrustedPublisher)
            .Items.Add(StoreName.AuthRoot)
            .Items.Add(StoreName.Disallowed)
            .Items.Add(StoreName.Root)
            ' Selecting the first entry before applying the saved store gives the combo a
            ' selection to start from.
            .SelectedIndex = 0
            .SelectedItem = CertificateSettings.StoreNameSelection
        End With
        With Me.ComboBoxStoreLocation
            .Items.Add(StoreLocation.CurrentUser)
            .Items.Add(StoreLocation.LocalMachine)
            .SelectedIndex = 0
            .SelectedItem = CertificateSettings.StoreLocationSelection
        End With
        Try
            ' The saved identifier string is parsed back into thumbprint, location and name;
            ' Locate returns the store holding it or Nothing.
            Dim locate As New classX509Certificate.classCertificateIdentifier(CertificateSettings.Identifier)
            Dim address = CertificateList.Locate(locate)
            Dim location
            ' Assigning the object taken from Items keeps SelectedItem pointing at an entry the
            ' combo actually holds. An identifier that is not located keeps the saved store.
            If address IsNot Nothing Then
                For Each location In Me.ComboBoxStoreLocation.Items
                    If location = address.StoreLocation Then
                        Me.ComboBoxStoreLocation.SelectedItem = location
                        Exit For
                    End If
                Next
                Dim name
                For Each name In Me.ComboBoxStoreName.Items
                    If name = address.StoreName Then
                        Me.ComboBoxStoreName.SelectedItem = name
                        Exit For
                    End If
                Next
            End If
            ' Called directly because FormNotLoaded suppresses the store combo handlers.
            LoadCertificateFromStore()
            ' A saved thumbprint reselects the previously used certificate in the freshly loaded
            ' list.
            If locate.Thumbprint <> "" Then
                Dim v As classX509Certificate
                For Each v In Me.ComboBoxCertificates.Items
                    ' An entry without an identifier ends the search.
                    If v.Identifier Is Nothing Then Exit For
                    If v.Identifier.Thumbprint = locate.Thumbprint Then
                        Me.ComboBoxCertificates.SelectedItem = v
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message, True)
        End Try

        ' From here on user changes reach the handlers; the one explicit refresh below fills the
        ' info list and OK button for whichever source is active.
        Me.FormNotLoaded = False
        If Me.RadioButtonWindowsCertificateStore.Checked Then
            UpdateCertificateInformation()
        Else
            UpdatePFXCertificateInformation()
        End If

    End Sub

    ''' <summary>
    ''' Reads the two store combos, wraps each certificate with an identifier of its thumbprint,
    ''' location and store name, and binds the list; ValueMember "Value" makes SelectedValue the
    ''' X509Certificate2 that OK turns into the saved identifier. When the store can't be opened the
    ''' combo keeps its previous list.
    ''' </summary>
    Private Sub LoadCertificateFromStore()
        Dim name As StoreName = Me.ComboBoxStoreName.SelectedItem
        Dim location As StoreLocation = Me.ComboBoxStoreLocation.SelectedItem
        Dim certificates As X509Certificate2Collection = GetCertificatesFromStore(name, location)

        With Me.ComboBoxCertificates
            If Not (certificates Is Nothing) Then
                Dim list As List(Of classX509Certificate) = New List(Of classX509Certificate)

                Dim x509 As X509Certificate2
                For Each x509 In certificates
                    list.Add(New classX509Certificate(x509, New classX509Certificate.classCertificateIdentifier(x509.Thumbprint, location, name)))
                Next

                .DataSource = list
                .ValueMember = "Value"
                .DisplayMember = "DisplayName"
            End If

        End With
    End Sub

    ''' <summary>
    ''' Returns the certificates of one store, or Nothing when opening or searching fails.
    ''' </summary>
    Private Function GetCertificatesFromStore(name As StoreName, location As StoreLocation) As X509Certificate2Collection
        'Declare variables   
        Dim result As X509Certificate2Collection = Nothing
        ' Creating a store up front lets Finally call Close even when the constructor below
        ' throws.
        Dim store As New X509Store
        Dim certificates As New X509Certificate2Collection
        Try
            store = New X509Store(name, location)
            ' OpenExistingOnly makes a store that does not exist throw instead of being created,
            ' so the result stays Nothing.
            store.Open(OpenFlags.OpenExistingOnly)
            If Verify Then
                ' Searching by an empty issuer name matches every certificate, so the whole store
                ' is listed regardless of validity.
                certificates = store.Certificates.Find(X509FindType.FindByIssuerName, String.Empty, False)
            Else
                If Not CheckBoxShowShowCurrentOnly.Checked Then
                    certificates = store.Certificates.Find(X509FindType.FindByIssuerName, String.Empty, False)
                Else
                    ' Keeps only certificates whose validity range includes the current time.
                    certificates = store.Certificates.Find(X509FindType.FindByTimeValid, DateTime.Now, False)
                End If
            End If
            result = certificates
        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message, True)
        Finally
            'Close the X509Store
            store.Close()
        End Try
        Return result
    End Function

    ''' <summary>
    ''' In sign mode a certificate with an invalid date range or no private key is refused and the
    ''' dialog stays open; otherwise the selection is handed out and the settings saved.
    ''' </summary>
    Private Sub ButtonOK_Click(sender As Object, e As EventArgs) Handles ButtonOK.Click
        If Verify Then
            CertInfoVerify = certInfo
        Else
            'Check for expired cert
            If certInfo.CertificateDatesValid = StringEN.SignerStatusCertificateStatusNotValid Then
                MsgBox("This certificate date range is not valid for signing.", MsgBoxStyle.Exclamation, "Not Valid for Signing")
                Exit Sub
            End If

            If Not (certInfo.Certificate.HasPrivateKey) Then
                MsgBox("This certificate is not valid for signing. There is no private key.", MsgBoxStyle.Exclamation, "Not Valid for Signing")
                Exit Sub
            End If
            CertInfoSelect = certInfo
        End If

        Try

            With CertificateSettings
                'store the identifer of the selected certificate from the combobox on the signing computer
                If Not Verify Then
                    Try
                        ' The identifier comes from the store list whenever it has entries, even
                        ' when the PFX source is active; if building it fails the previous
                        ' identifier is kept and the other settings are still saved.
                        If Me.ComboBoxCertificates.Items.Count <> 0 Then
                            .Identifier = New classX509Certificate.classCertificateIdentifier(
                                DirectCast(Me.ComboBoxCertificates.SelectedValue, X509Certificate2).Thumbprint,
                                 CType(Me.ComboBoxStoreLocation.SelectedItem, StoreLocation),
                                 CType(Me.ComboBoxStoreName.SelectedItem, StoreName)).ToString
                        End If
                    Catch ex As Exception
                    End Try
                End If
                .RadioButtonWindowsCertficateStoreChecked = Me.RadioButtonWindowsCertificateStore.Checked
                .StoreLocationSelection = Me.ComboBoxStoreLocation.SelectedItem
                .StoreNameSelection = Me.ComboBoxStoreName.SelectedItem
                .PFXCertificateFile = Me.TextBoxPFXCertificateFile.Text
                .PFXCertificateFilePassword = Me.TextBoxPFXCertificatePassword.Text
                .PFXSaveEncryptedPassword = Me.CheckBoxSavePassword.Checked
            End With

        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message, True)
        End Try

        ' Only this path returns OK; Cancel closes without a result, leaving CertInfoSelect,
        ' CertInfoVerify and the settings untouched.
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub ButtonCancel_Click(sender As Object, e As EventArgs) Handles ButtonCancel.Click
        Me.Close()
    End Sub

    Private Sub buttonShowCertificate_Click(sender As Object, e As EventArgs) Handles buttonShowCertificate.Click
        If Me.ComboBoxCertificates.Items.Count <> 0 Then
            ' Shows the X509Certificate2 held by the selected wrapper.
            ShowCertificate(DirectCast(Me.ComboBoxCertificates.SelectedItem, classX509Certificate).Value)
        End If
    End Sub

    Private Sub RadioButtonWindowsCertificateStore_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonWindowsCertificateStore.CheckedChanged
        If FormNotLoaded Then Exit Sub
        If Me.RadioButtonWindowsCertificateStore.Checked Then
            Me.GroupBoxAvailableCertificates.Enabled = True
            Me.GroupBoxPFXCertificateFile.Enabled = False
            UpdateCertificateInformation()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the store radio button this handler is not gated by FormNotLoaded, so checking it
    ''' during Load already loads the PFX file.
    ''' </summary>
    Private Sub RadioButtonPFXDigitalCertificateFile_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButtonPFXDigitalCertificateFile.CheckedChanged
        If Me.RadioButtonPFXDigitalCertificateFile.Checked Then
            Me.GroupBoxAvailableCertificates.Enabled = False
            Me.GroupBoxPFXCertificateFile.Enabled = True
            UpdatePFXCertificateInformation()
        End If
    End Sub

    Private Sub ButtonShowPFXDigitalCertificate_Click(sender As Object, e As EventArgs) Handles buttonShowPFXDigitalCertificate.Click
        If certInfo IsNot Nothing Then
            ShowCertificate(certInfo.Certificate)
        End If
    End Sub

    Private Sub ButtonSelectPFXCertificateFile_Click(sender As Object, e As EventArgs) Handles ButtonSelectPFXCertificateFile.Click
        With OpenFileDialogPFXCertificateFile
            Dim folder = CertificateSettings.PFXFolder
            ' In VB a string compared with Nothing compares as empty, so a blank or whitespace
            ' folder is skipped, as is one that no longer exists.
            If Trim(folder) <> Nothing AndAlso New System.IO.DirectoryInfo(folder).Exists Then
                .InitialDirectory = folder
            End If
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                Me.TextBoxPFXCertificateFile.Text = .FileName
                UpdatePFXCertificateInformation()
                Try
                    ' The chosen file's folder becomes the next starting folder; a failure here is
                    ' ignored.
                    CertificateSettings.PFXFolder = New System.IO.FileInfo(.FileNames(0)).Directory.FullName
                Catch
                End Try
            End If
        End With

    End Sub

    ''' <summary>
    ''' OK is disabled first and re-enabled only when a certificate with a private key was loaded;
    ''' the info list is refreshed even with Nothing.
    ''' </summary>
    Private Sub UpdatePFXCertificateInformation()
        Me.ButtonOK.Enabled = False
        Try

            Dim Cert = getCertificateFromPFX()
            getCertificateInfo(Cert, Me.ListViewCertiticateInfo)
            If Cert IsNot Nothing Then
                certInfo = New classX509Certificate(Cert)
                Me.ButtonOK.Enabled = True
            Else
                certInfo = Nothing
            End If

        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message, True)
        End Try
    End Sub

    ''' <summary>
    ''' Any failure, such as a missing file or a wrong password, as well as a certificate without a
    ''' private key, yields Nothing. The first load is only a check; a second instance is read from
    ''' the file and returned.
    ''' </summary>
    Private Function getCertificateFromPFX() As X509Certificate2
        Try
            Dim TestCert As New X509Certificate2(System.IO.File.ReadAllBytes(Me.TextBoxPFXCertificateFile.Text),
                                             Me.TextBoxPFXCertificatePassword.Text)
            If TestCert.HasPrivateKey Then
                Return New X509Certificate2(System.IO.File.ReadAllBytes(Me.TextBoxPFXCertificateFile.Text),
                                            Me.TextBoxPFXCertificatePassword.Text)
            End If
        Catch
        End Try
        Return Nothing
    End Function

    ''' <summary>
    ''' Shared by both store combos; an empty result clears the info list and disables OK.
    ''' </summary>
    Private Sub ComboBoxStore_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxStoreName.SelectedIndexChanged, ComboBoxStoreLocation.SelectedIndexChanged
        If FormNotLoaded Then Exit Sub
        LoadCertificateFromStore()
        If ComboBoxCertificates.Items.Count() = 0 Then
            getCertificateInfo(Nothing, Me.ListViewCertiticateInfo)
            Me.ButtonOK.Enabled = False
        End If
    End Sub

    Private Sub ComboBoxCertificates_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBoxCertificates.SelectedIndexChanged
        If FormNotLoaded Then Exit Sub
        UpdateCertificateInformation()
    End Sub

    ''' <summary>
    ''' Rebuilds certInfo from the selected entry's certificate, or clears the info list when the
    ''' combo is empty; OK stays disabled unless a certificate is present.
    ''' </summary>
    Private Sub UpdateCertificateInformation()
        Me.ButtonOK.Enabled = False
        If ComboBoxCertificates.Items.Count() = 0 Then
            getCertificateInfo(Nothing, Me.ListViewCertiticateInfo)
            Exit Sub
        End If
        certInfo = New classX509Certificate(DirectCast(Me.ComboBoxCertificates.SelectedItem, classX509Certificate).Value)
        getCertificateInfo(certInfo.Certificate, Me.ListViewCertiticateInfo)
        If certInfo.Certificate IsNot Nothing Then
            Me.ButtonOK.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Each keystroke re-reads the PFX file with the new password, so OK only enables once the
    ''' password opens it.
    ''' </summary>
    Private Sub TextBoxPassword_TextChanged(sender As Object, e As EventArgs) Handles TextBoxPFXCertificatePassword.TextChanged
        UpdatePFXCertificateInformation()
    End Sub


    ''' <summary>
    ''' The note about invalid dates is shown whenever the filter is off, also during Load; the list
    ''' is reloaded only after Load.
    ''' </summary>
    Private Sub CheckBoxShowShowCurrentOnly_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBoxShowShowCurrentOnly.CheckedChanged
        Me.LabelShowExpiredNote.Visible = Not (Me.CheckBoxShowShowCurrentOnly.Checked)
        If FormNotLoaded Then Exit Sub
        LoadCertificateFromStore()
    End Sub
End Class
