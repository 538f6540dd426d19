Imports System.Security.Cryptography.Xml
Imports System.Security.Cryptography.X509Certificates
Imports System.ComponentModel
Imports System.Threading
Imports System.IO
Imports System.Xml

''' <summary>
''' Drives XML signature verification: VerifyXMLFiles walks the signed file list, VerifyXMLFile runs
''' each check on a BackgroundWorker while pumping UI messages, and WorkCompleted collects the
''' result and may restart the check with a certificate the user picks.
''' </summary>
Module moduleProcessVerify
    ''' <summary>
    ''' Result slot shared by VerifyXMLFile and WorkCompleted; WorkCompleted overwrites it with the
    ''' worker's result, and VerifyXMLFile returns whatever it holds once the polling loop ends.
    ''' </summary>
    Private CertInfo As classX509Certificate
    ''' <summary>
    ''' Polling flag: True while a worker runs, cleared by WorkCompleted.
    ''' </summary>
    Private wait As Boolean
    ''' <summary>
    ''' Status text DoWork sets when the signature has no embedded certificate; WorkCompleted
    ''' matches it by exact string to decide whether to prompt for one.
    ''' </summary>
    Private Const X509_MISSING As String = "X509 Certificate Missing."

    ''' <summary>
    ''' Public so WorkCompleted can hide and re-show it around the certificate dialog; recreated on
    ''' each VerifyXMLFiles run.
    ''' </summary>
    Public frmProgressIndicator As formProgressIndicator = Nothing

    Public Sub VerifyXMLFiles()
        ' Shadows the module-level CertInfo; it holds the last file's result and stays Nothing
        ' when XMLFileNamesSigned is empty, because the loop never assigns it.
        Dim CertInfo As classX509Certificate = Nothing
        Dim Verified As Boolean = True
        frmProgressIndicator = New formProgressIndicator(frmMain)

        Try
            Dim itm As ListViewItem

            frmMain.ListViewSignatureProperties.Items.Clear()
            frmMain.Cursor = Cursors.WaitCursor

            With frmProgressIndicator.ProgressBar1
                ' One step per file, so the bar ends at Maximum after the last file.
                .Maximum = XMLFileNamesSigned.Count
                .Minimum = 0
                .Value = 0
                .Visible = True
            End With
            frmProgressIndicator.Show()

            frmMain.ToolStripStatusLabel1.Text = "Processing ... "

            For Each se As String In XMLFileNamesSigned
                frmProgressIndicator.Text = "Processing - " & Path.GetFileName(se)
                With frmProgressIndicator.ProgressBar1
                    ' Raising by two and lowering by one advances the bar by one, clamped at the
                    ' top: with Maximum 3 and Value 2, 2 + 2 = 4 exceeds 3, so Value becomes 3.
                    If .Value + 2 > .Maximum Then
                        .Value = .Maximum
                    Else
                        .Value += 2
                        .Value -= 1
                    End If
                End With

                ' Blocks here until the worker and any certificate-selection retry finish, while
                ' UI messages are still pumped.
                CertInfo = VerifyXMLFile(se)
                ' Replaces the name stored by VerifyXMLFile with an absolute path; the single-file
                ' label later shows only its file-name part.
                CertInfo.Filename = Path.GetFullPath(se)

                If CertInfo.Result Then
                    PostResults(se, se, CertInfo, True, "")
                    frmMain.ToolStripStatusLabel1.Text = "Is valid - " & se
                Else
                    ' One failing file makes the whole run unverified, which drives the summary
                    ' text and the icons below.
                    Verified = False
                    PostResults(se, se, CertInfo, False, "")
                    frmMain.ToolStripStatusLabel1.Text = "Is NOT valid - " & se
                End If

                ' Leaves the whole method immediately, skipping the summary and list; the Finally
                ' block still closes the progress form.
                If ProgramExited Then
                    Exit Sub
                End If
                ' Cancellation is seen only between files, so the file in progress always
                ' completes first.
                If ProcessingCanceled Then
                    Exit For
                End If
            Next se

            If ProcessingCanceled Then
                ' Reset so the next run does not stop after its first file.
                ProcessingCanceled = False
                frmMain.ToolStripStatusLabel1.Text = "Verifying process canceled."
            ElseIf XMLFileNamesSigned.Count > 1 Then
                If Verified Then
                    frmMain.ToolStripStatusLabel1.Text = "All files are valid."
                Else
                    frmMain.ToolStripStatusLabel1.Text = "At least one file could not be verified."
                End If
            End If

            ' With nothing processed there is no certificate to show, so the button is disabled
            ' and the list stays empty.
            If CertInfo Is Nothing Then
                frmMain.ButtonShowCertificateVerify.Enabled = False
                Exit Sub
            End If

            ' Only one file gets detailed rows; the Else branch covers two or more files,
            ' including a run canceled part-way.
            If XMLFileNamesSigned.Count = 1 Then
                frmMain.LabelSignatureInformation.Text = "Applies To: " & Path.GetFileName(CertInfo.Filename)
                frmMain.ButtonShowCertificateVerify.Enabled = True
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesIssuer)
                itm.SubItems.Add(CertInfo.CertificateIssuer)
                itm.ImageIndex = ListViewImageIndex.IssuerIcon
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesSubjectName)
                itm.SubItems.Add(CertInfo.SubjectName)
                itm.ImageIndex = ListViewImageIndex.CertificateIcon
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesSigningAlgorithm)
                itm.SubItems.Add(CertInfo.SigningAlgorithm)
                itm.ImageIndex = ListViewImageIndex.SigningAlgorithmIcon
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesCertificateStatus)
                ' Certificate validity is a string compare against the localized "valid" text, not
                ' a Boolean.
                If CertInfo.CertificateDatesValid = StringEN.SignerStatusCertificateStatusValid Then
                    itm.SubItems.Add(StringEN.SignerStatusCertificateStatusValid)
                    itm.ImageIndex = ListViewImageIndex.SignedIcon
                Else
                    itm.SubItems.Add(StringEN.SignerStatusCertificateStatusNotValid)
                    itm.ImageIndex = ListViewImageIndex.NotSignedIcon
                End If

                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listviewSignatureIntegrity)
                ' With one file, Verified is exactly that file's Result.
                If Verified Then
                    itm.SubItems.Add("The XML signature is valid")
                    itm.ImageIndex = ListViewImageIndex.SignedIcon
                Else
                    itm.SubItems.Add("The XML signature is not valid")
                    itm.ImageIndex = ListViewImageIndex.NotSignedIcon
                End If

                ' The optional rows come from the seal metadata DoWork reads, so they appear only
                ' when the document carried those elements with non-blank text.
                If Trim(CertInfo.SignedDate) <> "" Then
                    itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.DateTimeSigned)
                    itm.SubItems.Add(CertInfo.SignedDate)
                    itm.ImageIndex = ListViewImageIndex.DateTimeSignedIcon
                End If
                If Trim(CertInfo.SignedBy) <> "" Then
                    itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.SignedBy)
                    itm.SubItems.Add(CertInfo.SignedBy)
                    itm.ImageIndex = ListViewImageIndex.SignedByIcon
                End If
                If Trim(CertInfo.LegalReference) <> "" Then
                    itm = frmMain.ListViewSignatureProperties.Items.Add("Professional Rule")
                    itm.SubItems.Add(CertInfo.LegalReference)
                    itm.ImageIndex = ListViewImageIndex.ReferenceLegalIcon
                End If
            Else
                frmMain.LabelSignatureInformation.Text = "Applies To: Mulitple files"
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesIssuer)
                itm.SubItems.Add(StringEN.Multiple)
                itm.ImageIndex = ListViewImageIndex.IssuerIcon
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesSubjectName)
                itm.SubItems.Add(StringEN.Multiple)
                itm.ImageIndex = ListViewImageIndex.CertificateIcon
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesSigningAlgorithm)
                itm.SubItems.Add(StringEN.Multiple)
                itm.ImageIndex = ListViewImageIndex.SigningAlgorithmIcon

                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listViewSignedFilePropertiesCertificateStatus)
                itm.SubItems.Add(StringEN.Multiple)
                ' With several files, the certificate-status icon reflects overall verification,
                ' since no single certificate applies.
                If Verified Then
                    itm.ImageIndex = ListViewImageIndex.SignedIcon
                Else
                    itm.ImageIndex = ListViewImageIndex.NotSignedIcon
                End If
                itm = frmMain.ListViewSignatureProperties.Items.Add(StringEN.listviewSignatureIntegrity)
                itm.SubItems.Add(StringEN.Multiple)
                If Verified Then
                    itm.ImageIndex = ListViewImageIndex.SignedIcon
                Else
                    itm.ImageIndex = ListViewImageIndex.NotSignedIcon
                End If

                frmMain.TabControlMain.SelectedTab = frmMain.TabPageResults
            End If
        Catch ex As Exception
            ' Exceptions are logged and swallowed; the caller sees no failure.
            WriteLog("Exception in: " & System.Reflection.MethodBase.GetCurrentMethod.Name & " Reason: " & ex.Message, True)
        Finally
            frmMain.Cursor = Cursors.Default
            frmProgressIndicator.Close()
            ' Publishes the last result through CertInfoVerify, the holder WorkCompleted also
            ' reads a selected certificate from.
            If CertInfo IsNot Nothing Then
                CertInfoVerify = CertInfo
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Verify XML Document.
    ''' </summary>
    ''' <param name="_filename">Verify the signature of the specified XML document.</param>
    ''' <param name="_certinfo">certificate special case.</param>
    ''' <returns>X509Certificate object</returns>
    Public Function VerifyXMLFile(ByVal _filename As String, Optional ByVal _certinfo As classX509Certificate = Nothing) As classX509Certificate
        ' The caller passes _certinfo only on the retry path from WorkCompleted, carrying the
        ' user-chosen certificate and Use4Verification flag.
        If _certinfo Is Nothing Then
            CertInfo = New classX509Certificate("Unknown Exception")
        Else
            CertInfo = _certinfo
        End If
        Try
            ' A new worker per call, so each call's handlers and cancellation state are separate.
            bgWorker = New BackgroundWorker
            CertInfo.Filename = _filename
            AddHandler bgWorker.DoWork, AddressOf VerifyXMLFile_DoWork
            AddHandler bgWorker.RunWorkerCompleted, AddressOf WorkCompleted
            bgWorker.WorkerSupportsCancellation = True
            ' Must be set before the worker starts, or a fast completion could clear it before the
            ' loop begins and leave the loop waiting forever.
            wait = True
            Dim parms As New classParms(_filename, CertInfo)
            SavedMessages = New classSavedMessages
            bgWorker.RunWorkerAsync(parms)

            ' RunWorkerCompleted is raised on the UI thread, so DoEvents is what lets
            ' WorkCompleted run and clear the flag; the sleep keeps the loop from spinning.
            While wait
                Thread.Sleep(100)
                Application.DoEvents()
            End While
            ' SavedMessages is replaced before the worker starts and written only after it and any
            ' nested retry have finished.
            SavedMessages.Write()
        Catch ex As Exception
            WriteLog("Exception in: " & System.Reflection.MethodBase.GetCurrentMethod.Name & " Reason: " & ex.Message, True)
        End Try

        ' Returns the module field, which by now holds the worker's result or the retry's result.
        VerifyXMLFile = CertInfo
    End Function

    Private Sub WorkCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs)
        ' A canceled worker has no result: reading it throws, and the loop would never be released.
        If Not e.Cancelled Then CertInfo = e.Result
        ' The loop resumes only after this handler returns; the retry call below sets the flag
        ' again for its own worker, and its own completion clears it.
        wait = False
        Try
            ' Reached when DoWork found no embedded certificate; the user is asked for one and the
            ' file is verified again.
            If CertInfo.StatusMessage = X509_MISSING Then
                frmMain.ToolStripStatusLabel1.Text = ("Signature data needed for - " & Path.GetFileName(CertInfo.Filename))
                Dim cert As New formCertificate(True, Path.GetFileName(CertInfo.Filename))
                ' Hidden while the dialog is open; the Finally block shows it again whatever
                ' happens.
                frmProgressIndicator.Visible = False
                If cert.ShowDialog(frmMain) <> DialogResult.OK Then
                    WriteLog("Certificate selection canceled.", True)
                    CertInfo.StatusMessage = "Certificate selection canceled."
                Else
                    ' Copies the certificate from CertInfoVerify rather than from the dialog
                    ' itself.
                    CertInfo.Certificate = CertInfoVerify.Certificate
                    WriteLog("Certificate selected - " & "Issued to: " & CertInfo.SubjectName & ", Issued by: " & CertInfo.CertificateIssuer, True)
                    ' Tells DoWork to skip embedded-certificate extraction and to check only the
                    ' signature with this certificate.
                    CertInfo.Use4Verification = True
                    ' Nested call: it runs a second worker and pumps messages inside this handler,
                    ' then its result replaces CertInfo.
                    CertInfo = VerifyXMLFile(CertInfo.Filename, CertInfo)
                End If
            End If
        Catch ex As Exception
            WriteLog("Exception in: " & System.Reflection.MethodBase.GetCurrentMethod.Name & " Reason: " & ex.Message, True)
        Finally
            Try
                ' Errors here are ignored, since the form may already be closed.
                frmProgressIndicator.Visible = True
            Catch ex As Exception
            End Try
        End Try
    End Sub

    Private Sub VerifyXMLFile_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs)
        Dim parms As classParms = e.Argument
        Dim FileName As String = parms.Filename
        Dim CertInfo As classX509Certificate = parms.CertInfo
        Try
            Dim doc As New XmlDocument
            ' Signature digests cover the exact bytes, including whitespace; letting the loader
            ' normalize whitespace would make valid signatures fail.
            doc.PreserveWhitespace = True
            doc.Load(FileName)

            ' Checked once before the signature parsing and once before the cryptographic check;
            ' setting e.Cancel makes WorkCompleted skip the result.
            If bgWorker.CancellationPending Then e.Cancel = True : Exit Sub

            Dim signedXml As New SignedXml(doc)
            Dim nodeList As New List(Of XmlNode)
            ' Only direct children of the root element are searched, and a name matches either
            ' unprefixed or with a namespace prefix, such as ds:Signature.
            For Each nd As XmlNode In doc.DocumentElement.ChildNodes
                If nd.Name = "Signature" OrElse InStr(nd.Name, ":Signature") > 0 Then
                    nodeList.Add(nd)
                End If
            Next
            ' No signature, or more than one, is rejected with a new result object; the Finally
            ' block keeps that object instead of the parameter.
            If nodeList.Count <= 0 Then
                WriteLog("Error - Signature key data missing.", False)
                e.Result = New classX509Certificate("Signature key data missing.")
                Exit Sub
            End If
            ' For example, a root holding both Signature and ds:Signature counts two and is
            ' rejected.
            If nodeList.Count >= 2 Then
                WriteLog("Error - Multiple digital signatures found.", False)
                e.Result = New classX509Certificate("Multiple digital signatures found.")
                Exit Sub
            End If
            If nodeList(0) Is Nothing Then
                WriteLog("Error - Signature key data missing.", False)
                e.Result = New classX509Certificate("Signature key data missing.")
                Exit Sub
            End If
            ' Parses the found Signature element so its KeyInfo and SignedInfo become available.
            signedXml.LoadXml(nodeList(0))

            Dim certificateChosenByUser As Boolean = False

            'Check for signature information.
            Try
                ' Cleared after being read so the flag only affects this one run; the certificate
                ' already on CertInfo is then used.
                If CertInfo.Use4Verification = True Then
                    'Have a certificate.
                    CertInfo.Use4Verification = False
                    certificateChosenByUser = True
                Else
                    'Load signature information.
                    If signedXml.Signature.KeyInfo.GetXml.InnerText.Length > 0 AndAlso _
                                                signedXml.Signature.KeyInfo.GetXml.GetElementsByTagName("X509Certificate").Item(0) IsNot Nothing Then

                        CertInfo.Certificate = New X509Certificate2(Convert.FromBase64String(signedXml.Signature.KeyInfo.GetXml().GetElementsByTagName("X509Certificate").Item(0).InnerText))
                    End If
                    ' Without an embedded certificate the worker stops here; WorkCompleted sees
                    ' X509_MISSING and prompts the user.
                    If CertInfo.Certificate Is Nothing Then
                        'No certificate embedded in this signature.
                        'Ask for a certificate from the store.
                        CertInfo.StatusMessage = X509_MISSING
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                WriteLog("Exception in: " & System.Reflection.MethodBase.GetCurrentMethod.Name & " Reason: " & ex.Message, False)
                If CertInfo Is Nothing Then
                    CertInfo = New classX509Certificate("Exception loading embeded certificate.")
                Else
                    CertInfo.StatusMessage = "Exception loading embeded certificate."
                End If
                Exit Sub
            End Try

            ' Seal metadata is optional: children of peltelin:ProfessionalSealInfo are matched by
            ' substring (a non-zero InStr counts as True), and any error here is ignored so
            ' verification continues.
            Try
                For Each node2 As XmlNode In doc.DocumentElement.ChildNodes
                    If node2.Name = "peltelin:ProfessionalSealInfo" Then
                        For Each node3 As XmlNode In node2.ChildNodes
                            If InStr(node3.Name, "peltelin:legalReference") Then
                                CertInfo.LegalReference = node3.InnerText
                            ElseIf InStr(node3.Name, "peltelin:DateTime") Then
                                CertInfo.SignedDate = node3.InnerText
                            ElseIf InStr(node3.Name, "peltelin:Signatory") Then
                                CertInfo.SignedBy = node3.InnerText
                            ElseIf InStr(node3.Name, "peltelin:QualifyingStatement") Then
                                CertInfo.QualifyingStatement = node3.InnerText
                            End If
                        Next
                    End If
                Next
            Catch ex As Exception
                ' Ignore this exception.
            End Try

            If bgWorker.CancellationPending Then e.Cancel = True : Exit Sub

            ' Guards the retry path, where the certificate comes from the user's selection rather
            ' than from the document.
            If CertInfo.Certificate Is Nothing Then
                WriteLog("Error - Certificate data is missing.", False)
                CertInfo.StatusMessage = "Certificate data is missing."
                Exit Sub
            ElseIf signedXml.CheckSignature(CertInfo.Certificate, certificateChosenByUser) Then
                CertInfo.StatusMessage = "Successfully verified signature data."
                CertInfo.Result = True
            Else
                CertInfo.StatusMessage = "Failed to verify signature data."
                CertInfo.Result = False
            End If
        Catch ex As Exception
            WriteLog("Exception in: " & System.Reflection.MethodBase.GetCurrentMethod.Name & " Reason: " & ex.Message, False)
            If CertInfo Is Nothing Then
                CertInfo = New classX509Certificate("Exception occurred, see log.")
            Else
                CertInfo.StatusMessage = "Exception occurred, see log."
            End If
        Finally
            ' Early exits that set their own error object keep it; every other path, including
            ' exceptions, returns the parameter object.
            If e.Result Is Nothing Then
                e.Result = CertInfo
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Bundles the file name and result object, since RunWorkerAsync passes a single argument to
    ''' DoWork.
    ''' </summary>
    Private Class classParms
        Private _filename As String = ""
        Private _certInfo As classX509Certificate = Nothing

        ''' <summary>
        ''' Leaves an empty file name and a Nothing CertInfo.
        ''' </summary>
        Public Sub New()

        End Sub

        Public Sub New(filename As String, certinfo As classX509Certificate)
            _filename = filename
            _certInfo = certinfo
        End Sub

        Public ReadOnly Property Filename() As String
            Get
                Return _filename
            End Get
        End Property
        Public ReadOnly Property CertInfo() As classX509Certificate
            Get
                Return _certInfo
            End Get
        End Property
    End Class

End Module
