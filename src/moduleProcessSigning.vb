' Signs each selected XML file with the private key held in CertInfoSelect, one file at a time.
' Each file runs on its own BackgroundWorker while the UI thread waits in a Sleep/DoEvents loop.
' SignXMLFiles drives the progress form and the status text. SignXmlFile starts the worker, waits
' until WorkCompleted clears the wait flag, flushes queued log messages and posts a result row.
' The worker may add a professional seal element, then builds an enveloped XML signature and saves
' a suffixed copy in the output folder. Worker and UI share the fields wait and Status, and
' CertInfoSelect, whose status and seal fields the worker fills before the row is posted.
Imports System.ComponentModel
Imports System.IO
Imports System.Security.Cryptography
Imports System.Security.Cryptography.X509Certificates
Imports System.Security.Cryptography.Xml
Imports System.Xml

Module moduleProcessSigning

    ''' <summary>
    ''' Set True just before the worker starts; only WorkCompleted clears it.
    ''' </summary>
    Private wait As Boolean
    ''' <summary>
    ''' Holds the output path after a successful save and is empty after a failure or cancel. It is
    ''' reset at the start of each file.
    ''' </summary>
    Private Status As String                             ' exit BackGroundWorker status

    Public Sub SignXMLFiles()
        Dim fn As String = ""
        Dim allSigned As Boolean = True
        Dim resName As String = ""

        ' The progress form is owned by frmMain. The Finally block closes it on every exit,
        ' including the early Exit Sub paths.
        Dim myIndicator As New formProgressIndicator(frmMain)
        Try
            frmMain.Cursor = Cursors.WaitCursor
            With myIndicator.ProgressBar1
                .Maximum = XMLInputFileNames.Count
                .Minimum = 0
                .Value = 0
                .Visible = True
            End With

            myIndicator.Show(frmMain)

            frmMain.ToolStripStatusLabel1.Text = "Processing ..."

            For Each XMLInputFileName As String In XMLInputFileNames

                fn = XMLInputFileName

                ' Update the progress bar using the secondary form
                With myIndicator
                    .Text = "Processing - " + System.IO.Path.GetFileName(fn)
                    With .ProgressBar1
                        ' The net effect is one step per file, capped at Maximum. For example,
                        ' with three files the bar reads 1, 2, then 3, because at Value 2 the test
                        ' 2+2>3 holds and Value jumps to Maximum.
                        If .Value + 2 > .Maximum Then
                            .Value = .Maximum
                        Else
                            .Value += 2
                            .Value -= 1
                        End If
                    End With
                End With


                ' Blocks until this file's worker finishes. It returns the output path, or an
                ' empty string on failure.
                resName = SignXmlFile(fn)

                If resName = "" Then
                    allSigned = False
                    frmMain.ToolStripStatusLabel1.Text = "FAILED to sign file - " + fn
                Else
                    frmMain.ToolStripStatusLabel1.Text = "XML file signed as - " + resName
                End If

                If ProgramExited Then Exit Sub

                ' The worker stops the current file at its next cancel check; the loop stops here,
                ' before the next file.
                If ProcessingCanceled Then Exit For

            Next

            ' The flag is reset so the next run starts uncanceled; no summary is shown.
            If ProcessingCanceled Then
                ' Signing process was canceled.
                ProcessingCanceled = False
                frmMain.ToolStripStatusLabel1.Text = "Signing process canceled."
                Exit Sub
            End If

            ' The summary and the switch to the results tab happen only for more than one file. A
            ' single file keeps its per-file status text.
            If XMLInputFileNames.Count > 1 Then
                If allSigned Then
                    frmMain.ToolStripStatusLabel1.Text = "All XML files signed."
                Else
                    frmMain.ToolStripStatusLabel1.Text = "At least one file FAILED to sign."
                End If
                frmMain.TabControlMain.SelectedTab = frmMain.TabPageResults
            End If

        Catch ex As Exception
            WriteLog("Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message)
        Finally
            frmMain.Cursor = Cursors.Default
            myIndicator.Close()
        End Try

    End Sub

    Public Function SignXmlFile(ByVal filename As String) As String

        Status = ""

        ' A blank or missing output folder is replaced by the input file's folder. The change is
        ' stored in CertificateSettings, so later files in the run keep using it.
        If Trim(CertificateSettings.OutputFolder) = "" OrElse Not New DirectoryInfo(CertificateSettings.OutputFolder).Exists Then
            CertificateSettings.OutputFolder = System.IO.Path.GetDirectoryName(filename)
        End If

        Try
            ' A fresh worker with freshly attached handlers is made per file. Replacing the module
            ' field lets DoWork check the cancellation of the worker that is running it.
            bgWorker = New BackgroundWorker
            AddHandler bgWorker.DoWork, AddressOf SignXMLFile_DoWork
            AddHandler bgWorker.RunWorkerCompleted, AddressOf WorkCompleted
            bgWorker.WorkerSupportsCancellation = True
            wait = True

            SavedMessages = New classSavedMessages
            bgWorker.RunWorkerAsync(filename)

            ' RunWorkerCompleted is posted to this UI thread. Only the DoEvents message pumping
            ' lets it run, clear wait, and end the loop; the pumping also keeps the form
            ' responsive to a cancel.
            While wait
                Threading.Thread.Sleep(100)
                Application.DoEvents()
            End While

            SavedMessages.Write()

            ' A non-empty Status marks success: the row gets the valid icon and shows the signed
            ' file's path. An empty Status leaves the input path in that column.
            If Status <> "" Then
                PostResults(filename, Status, CertInfoSelect, True)
            Else
                PostResults(filename, Status, CertInfoSelect, False)
            End If

        Catch ex As Exception
            WriteLog("Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message)
        End Try

        Return Status

    End Function

    Private Sub WorkCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs)
        ' A canceled worker has no result: reading it throws, and the loop would never be released.
        ' Its row shows the cancel, not the status left by the file before.
        If Not e.Cancelled Then Status = CStr(e.Result) Else CertInfoSelect.StatusMessage = "Signing process canceled."
        wait = False
    End Sub

    ''' <summary>
    ''' Runs on the worker thread, so every log call passes False. The Finally block always sets the
    ''' result: the output path only after a successful save, otherwise an empty string.
    ''' </summary>
    Private Sub SignXMLFile_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

        Dim result As String = ""
        Try
            Dim fileName As String = e.Argument.ToString
            Dim DSA_Key As String = "DSA"
            Dim outfileName As String = ""

            Try
                Dim DSAPK As DSACryptoServiceProvider = Nothing
                Dim RSAPK As RSACryptoServiceProvider = Nothing
                ' GetKeyAlgorithm returns an OID string; its friendly name is compared with "DSA".
                ' Every other algorithm takes the RSA path.
                Dim oId As Oid = New Oid(CertInfoSelect.Certificate.GetKeyAlgorithm)
                Dim keyAlgorithm As String = oId.FriendlyName
                If CertInfoSelect.Certificate.HasPrivateKey Then
                    If keyAlgorithm = DSA_Key Then
                        ' PrivateKey is converted to the provider type by an implicit cast. If the
                        ' key is of another type, the cast throws and the inner catch records the
                        ' message as the status.
                        DSAPK = CertInfoSelect.Certificate.PrivateKey
                    Else
                        RSAPK = CertInfoSelect.Certificate.PrivateKey
                    End If
                Else
                    Throw New Exception("Certificate Private Key is not available for signing.")
                End If

                Dim xmlDoc As XmlDocument = New XmlDocument()
                ' Whitespace is kept as loaded so that the saved file holds the same nodes that
                ' were digested. Any change in whitespace would change the canonical form.
                xmlDoc.PreserveWhitespace = True
                ' Cancellation is checked before loading, before signing, before computing and
                ' before saving. Setting e.Cancel makes WorkCompleted see a canceled run, and
                ' nothing is saved.
                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                xmlDoc.Load(fileName)
                ' The seal element is appended to the root before signing, so the digest covers
                ' it. If building it fails, signing goes on without the element, and
                ' CertInfoSelect keeps its earlier seal fields.
                If Not ProfSealInfo.Exclude Then
                    Try
                        Dim zNode1 As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, "peltelin", "ProfessionalSealInfo", "http://www.roads.example/ecso")
                        Dim zNode As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, "peltelin", "legalReference", "http://www.roads.example/ecso")
                        zNode.InnerText = ProfSealInfo.LegalReference
                        zNode1.AppendChild(zNode)

                        zNode = xmlDoc.CreateNode(XmlNodeType.Element, "peltelin", "DateTime", "http://www.roads.example/ecso")
                        Dim tsp As TimeSpan = TimeZoneInfo.Local.GetUtcOffset(DateTime.Now)
                        ' Local time with the whole-hour UTC offset appended, and the hour is not
                        ' zero-padded. For example, an offset of -5 hours gives the suffix -5:00,
                        ' and a zero offset gives +0:00.
                        Dim SignedDate As String = ProfSealInfo.DateTime.ToLocalTime.ToString("yyyy-MM-ddTHH:mm:ss") + tsp.Hours.ToString("+0;-0") + ":00"
                        zNode.InnerText = SignedDate
                        zNode1.AppendChild(zNode)

                        zNode = xmlDoc.CreateNode(XmlNodeType.Element, "peltelin", "Signatory", "http://www.roads.example/ecso")
                        zNode.InnerText = ProfSealInfo.Signatory
                        zNode1.AppendChild(zNode)

                        zNode = xmlDoc.CreateNode(XmlNodeType.Element, "peltelin", "QualifyingStatement", "http://www.roads.example/ecso")
                        zNode.InnerText = ProfSealInfo.QualifyingStatement
                        zNode1.AppendChild(zNode)
                        Dim root As XmlElement = xmlDoc.DocumentElement
                        root.AppendChild(zNode1)

                        ' These values become the signed-by, date, legal and statement columns in
                        ' PostResults.
                        CertInfoSelect.SignedDate = SignedDate
                        CertInfoSelect.SignedBy = ProfSealInfo.Signatory
                        CertInfoSelect.QualifyingStatement = ProfSealInfo.QualifyingStatement
                        CertInfoSelect.LegalReference = ProfSealInfo.LegalReference
                    Catch ex As Exception
                    End Try
                End If

                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                Dim signxml As New SignedXml(xmlDoc)

                If keyAlgorithm = DSA_Key Then
                    signxml.SigningKey = DSAPK
                Else
                    signxml.SigningKey = RSAPK
                End If

                ' KeyInfo carries the public key value and the raw certificate inside the
                ' signature. If a CryptographicException occurs here, it is logged and the
                ' signature is produced without KeyInfo.
                Try
                    Dim keyInfo As KeyInfo = New KeyInfo
                    If keyAlgorithm = DSA_Key Then
                        keyInfo.AddClause(New DSAKeyValue(DSAPK))
                    Else
                        keyInfo.AddClause(New RSAKeyValue(RSAPK))
                    End If

                    keyInfo.AddClause(New KeyInfoX509Data(CertInfoSelect.Certificate.GetRawCertData))
                    signxml.KeyInfo = keyInfo
                Catch ex As CryptographicException
                    WriteLog("Exception appending cert data. Reason: " + ex.Message, False)
                End Try

                ' An empty URI references the whole document. The enveloped transform drops the
                ' Signature element from the digest, so appending it later does not break the
                ' digest. The canonicalisation with comments makes comments part of what is
                ' signed.
                Dim Signatureref As Reference = New Reference("")
                Signatureref.AddTransform(New XmlDsigEnvelopedSignatureTransform())
                Signatureref.AddTransform(New XmlDsigC14NWithCommentsTransform())
                signxml.AddReference(Signatureref)
                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                signxml.ComputeSignature()
                Dim Signature As XmlElement = signxml.GetXml()
                ' GetXml's element belongs to another document, so it must be imported before it
                ' is appended as the root's last child, after any seal element.
                xmlDoc.DocumentElement.AppendChild(xmlDoc.ImportNode(Signature, True))

                ' For example, input C:\in\plan.xml with suffix _signed and output folder C:\out
                ' gives C:\out\plan_signed.xml.
                outfileName = IO.Path.Combine(CertificateSettings.OutputFolder, IO.Path.GetFileNameWithoutExtension(fileName) & CertificateSettings.OutputSuffix & IO.Path.GetExtension(fileName))
                If bgWorker.CancellationPending Then
                    e.Cancel = True
                    Exit Sub
                End If

                xmlDoc.Save(outfileName)

                result = outfileName  ' Signed

                ' USTH-18-012
                CertInfoSelect.StatusMessage = "File signed successfully."

            Catch ex As Exception
                ' The failure is logged and its message becomes the row's status; the result stays
                ' empty.
                WriteLog("Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message, False)

                ' USTH-18-012
                CertInfoSelect.StatusMessage = ex.Message

            End Try

            ' USTH-18-013 - 6/28/2018
            CertInfoSelect.Filename = fileName

        Catch ex As Exception
            WriteLog("Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message, False)

            ' USTH-18-012
            CertInfoSelect.StatusMessage = ex.Message

        Finally
            ' Also runs on the cancel exits; in that case WorkCompleted does not read the result.
            e.Result = result
        End Try


    End Sub

End Module
