' Holds the state shared by the main form and the signing run: the input files, the certificates
' picked for signing and verification, settings, cancel flags, the background worker and queued
' log messages. WriteLog appends each message to a log file in the user's local application data
' folder. When UpdateListView is True it also adds the message to the form's log list; when False
' it queues the message in SavedMessages instead. The other routines fill ListViews with
' certificate details and result rows, and open files through shell association with a Notepad
' fallback. Routines that write to frmMain's controls assume frmMain has already been set.
Imports System.IO
Imports System.Security.Cryptography.X509Certificates

Module modMain

#Region "Variables - Module Level"

    Public XMLInputFileNames() As String                '  Input files to be signed
    Public XMLFileNamesSigned() As String               '  Full path name of signed files
    Public XMLFolderName As String                      '  Input folder

    ''' <summary>
    ''' The signing worker writes the seal fields and StatusMessage into this object for each file.
    ''' PostResults then reads them into that file's result row.
    ''' </summary>
    Public CertInfoSelect As classX509Certificate       ' Certificate selected for signing
    ' USTH-18-020 - 6/28/2018
    Public CertInfoVerify As classX509Certificate       ' Certificate selected for verification

    Public frmMain As formMain
    ''' <summary>
    ''' Local application data folder plus a subfolder named after the assembly, always ending in a
    ''' backslash; for example, ...\AppData\Local with assembly App gives ...\AppData\Local\App\.
    ''' Module fields initialise in textual order, so LogFileName must stay below this line.
    ''' </summary>
    Public LocalAppData As String = IO.Path.Combine(AppendSlash(System.Environment.GetFolderPath(System.Environment.SpecialFolder.LocalApplicationData)), My.Application.Info.AssemblyName + "\")
    Public LogFileName As String = IO.Path.Combine(AppendSlash(LocalAppData), My.Application.Info.AssemblyName + ".log")
    Public CertificateSettings As New classSettings     ' Component settings
    Public CertificateList As New classCertificates     ' Class for Certificate List
    ''' <summary>
    ''' SignXMLFiles checks this after each file and leaves at once when it is True.
    ''' </summary>
    Public ProgramExited As Boolean = False             ' Used to exit program from anywhere within the app
    ''' <summary>
    ''' Stops the file loop in SignXMLFiles, which also resets it to False.
    ''' </summary>
    Public ProcessingCanceled As Boolean = False        ' Used to cancel signing process
    ''' <summary>
    ''' SignXmlFile replaces this with a new worker for every file, so cancellation checks always
    ''' reach the current worker.
    ''' </summary>
    Public bgWorker As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' SignXmlFile replaces this collection per file and flushes it with Write once the worker has
    ''' finished.
    ''' </summary>
    Public SavedMessages As New classSavedMessages     ' Collection used to save messages until update log worker is available
    Public Const certificateInfoIsNotAvailable As String = "Digital certificate is not set."
    Public Const SignatureId As String = "dataSignatureId"
    Public Const PropertiesId As String = "propertiesId"

#End Region

    Public ProfSealInfo As New classProfessionalSealInfo  ' Professional Seal information

#Region "Methods for class instance.  Should be in the class"


    ''' <summary>
    ''' Tries the shell association for the log file first. If that throws, it starts notepad.exe
    ''' with the log path as its argument. The status label reports failure only when both attempts
    ''' fail.
    ''' </summary>
    Public Sub OpenLogFile()
        Dim log As New FileInfo(LogFileName)
        Dim bProcessStartup As Boolean = False
        Try
            Dim startInfo As New ProcessStartInfo(log.FullName)
            startInfo.UseShellExecute = True
            System.Diagnostics.Process.Start(startInfo)
            bProcessStartup = True
        Catch
            Try
                With New Process()
                    .StartInfo.FileName = "notepad.exe"
                    .StartInfo.Arguments = log.FullName
                    .StartInfo.UseShellExecute = False
                    .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                    .Start()
                    bProcessStartup = True
                End With
            Catch
            End Try
        End Try
        If Not bProcessStartup Then
            frmMain.ToolStripStatusLabel1.Text = "Sorry - Could not open log file."
        End If

    End Sub

    ''' <summary>
    ''' Log file made available for customer to review and determine issues.
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub CloseLog()
        ' Passes False, so the closing line goes to the file and to SavedMessages but not into the
        ' ListView.
        WriteLog(My.Application.Info.Title + " - Closed at: " + Now.ToString, False)
    End Sub

    Public Sub InitLog()
        WriteLog(My.Application.Info.Title + " - Started at: " + Now.ToString)
    End Sub

    ''' <summary>
    ''' Writes to the log file and then to one of two places: the ListView when UpdateListView is
    ''' True, or SavedMessages when it is False. Worker-thread callers pass False, which keeps them
    ''' away from the form's controls. A failure in either step is swallowed.
    ''' </summary>
    Public Sub WriteLog(text As String, Optional UpdateListView As Boolean = True)

        Try
            ' StreamWriter in append mode creates the file if it is missing, but not the folder;
            ' CreateTempFolder must have run for the write to succeed. Each call opens and closes
            ' the file again.
            Using writer As New StreamWriter(LogFileName, True)
                writer.WriteLine(text)
            End Using

        Catch ex As Exception
            ' Ignore and try the next
        End Try

        If UpdateListView Then
            Try
                frmMain.ListViewLog.Items.Add(text)
            Catch ex As Exception
                ' Ignore - component may not be available.
            End Try
        Else
            ' Save message until ListViewLog is available.
            SavedMessages.Messages.Add(text)
        End If

    End Sub

    ''' <summary>
    ''' Creates the local application data folder.
    ''' </summary>
    ''' <remarks></remarks>
    ''' 
    Public Sub CreateTempFolder()
        ' Errors are swallowed; if the folder cannot be made, later log writes fail just as
        ' silently.
        Try
            Dim dirInfo As New DirectoryInfo(LocalAppData)
            If Not dirInfo.Exists Then
                dirInfo.Create()
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Assures that a folder name ends with a backslash.
    ''' </summary>
    ''' <param name="fs"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function AppendSlash(fs As String) As String
        ' Trim turns Nothing into an empty string. Mid is 1-based, so position Length reads the
        ' last character. For example, " C:\Data " becomes "C:\Data\", "C:\Data\" is returned
        ' unchanged, and an empty input stays empty.
        AppendSlash = Trim(fs)
        If AppendSlash Is Nothing Then Return AppendSlash
        If AppendSlash.Length = 0 Then Return AppendSlash
        If Mid(AppendSlash, AppendSlash.Length, 1) = "\" Then
            Return AppendSlash
        Else
            Return AppendSlash & "\"
        End If
    End Function

    ' USTH-18-021 - 6/28/2018
    ''' <summary>
    ''' Takes certificate and returns the essential information.
    ''' </summary>
    ''' <param name="x509"></param>
    ''' <param name="lv"></param>
    ''' <remarks></remarks>
    Public Sub getCertificateInfo(ByVal x509 As X509Certificate2, lv As ListView)
        ' The list is cleared first, so each call shows only one certificate. A Nothing
        ' certificate yields a single placeholder row.
        lv.Items.Clear()
        Dim csp As String
        Dim lvi As ListViewItem

        If x509 Is Nothing Then
            lvi = lv.Items.Add("Certificate Data")
            lvi.SubItems.Add("Not Available")
            Exit Sub
        End If

        lvi = lv.Items.Add(StringEN.listViewSignedFilePropertiesIssuer)
        ' GetNameInfo with True reads the issuer's name; with False (next row) it reads the
        ' subject's.
        lvi.SubItems.Add(x509.GetNameInfo(X509NameType.SimpleName, True)) ' certIssuer)
        lvi.ImageIndex = StatusImages.Issuer

        lvi = lv.Items.Add(StringEN.listViewSignedFilePropertiesSubjectName)
        lvi.SubItems.Add(x509.GetNameInfo(X509NameType.SimpleName, False)) ' certSubjectName)
        lvi.ImageIndex = StatusImages.Subject

        If x509.FriendlyName <> String.Empty Then
            lvi = lv.Items.Add("Friendly Name")
            lvi.SubItems.Add(x509.FriendlyName)       ' certFriendlyName)
            lvi.ImageIndex = StatusImages.SignedBy
        End If
        lvi = lv.Items.Add(StringEN.listViewSignedFilePropertiesSigningAlgorithm)
        lvi.SubItems.Add(x509.SignatureAlgorithm.FriendlyName)
        lvi.ImageIndex = StatusImages.Algorithm

        lvi = lv.Items.Add("Valid Date")
        lvi.SubItems.Add(x509.NotBefore.ToShortDateString)
        lvi.ImageIndex = StatusImages.Timestamp

        lvi = lv.Items.Add("Expire Date")
        lvi.SubItems.Add(x509.NotAfter.ToShortDateString)
        lvi.ImageIndex = StatusImages.Timestamp

        ' An empty string means the provider could not be read, and the row is left out.
        csp = getCSPName(x509)
        If csp <> String.Empty Then
            lvi = lv.Items.Add("Service Provider")
            lvi.SubItems.Add(csp)
            lvi.ImageIndex = StatusImages.Issuer
        End If
    End Sub

    ''' <summary>
    ''' Returns the name of the cryptographic service provider (CSP).
    ''' </summary>
    ''' <param name="cert"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Private Function getCSPName(ByVal cert As X509Certificate2) As String

        Dim cspInfo As String = String.Empty
        Try
            ' TryCast gives Nothing for any key that is not an RSACryptoServiceProvider. If
            ' reading PrivateKey throws, the catch leaves the result empty.
            Dim rsaPKey As System.Security.Cryptography.RSACryptoServiceProvider = TryCast(cert.PrivateKey, System.Security.Cryptography.RSACryptoServiceProvider)
            If rsaPKey IsNot Nothing Then
                cspInfo = rsaPKey.CspKeyContainerInfo.ProviderName
            End If
        Catch ex As Exception
            ' Ignore.
        End Try
        Return cspInfo

    End Function

    ''' <summary>
    ''' Opens files or folders copied from a ListView using association.
    ''' </summary>
    ''' <param name="fi"></param>
    ''' <remarks></remarks>
    Public Sub OpenContent(fi As Object)
        ' fi is late-bound, so FullName is resolved at run time and works for both FileInfo and
        ' DirectoryInfo. Only files get the Notepad fallback.
        Dim FI_IS_FILE As Boolean = fi.GetType.Equals(GetType(FileInfo))

        Dim bProcessStartup As Boolean = False
        Try
            Dim startInfo As New ProcessStartInfo(fi.FullName)
            startInfo.UseShellExecute = True
            System.Diagnostics.Process.Start(startInfo)
            bProcessStartup = True
        Catch
            If FI_IS_FILE Then
                Try
                    With New Process()
                        .StartInfo.FileName = "notepad.exe"
                        .StartInfo.Arguments = fi.FullName
                        .StartInfo.UseShellExecute = False
                        .StartInfo.WindowStyle = ProcessWindowStyle.Normal
                        .Start()
                        bProcessStartup = True
                    End With
                Catch
                End Try
            End If
        End Try
        If Not bProcessStartup Then
            frmMain.ToolStripStatusLabel1.Text = "Sorry - Could not open folder."
        End If

    End Sub

    ''' <summary>
    ''' Displays the certificate information for a selected certificate
    ''' </summary>
    ''' <param name="certificate"></param>
    ''' <remarks></remarks>
    Public Sub ShowCertificate(certificate As X509Certificate2)
        Try
            X509Certificate2UI.DisplayCertificate(certificate)

        Catch ex As Exception
            ' GetCurrentMethod().Name yields the name of this routine, so the label and the log
            ' name where the error arose.
            frmMain.ToolStripStatusLabel1.Text = "Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message
            WriteLog("Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds one row with nine columns: name, issuer, subject, output path, signed by, signed date,
    ''' legal reference, qualifying statement and status. When certInfo is Nothing, blanks keep the
    ''' column count the same. SignXmlFile passes the output path as outputname on success and an
    ''' empty string on failure.
    ''' </summary>
    Public Sub PostResults(fullpath As String, outputname As String, certInfo As classX509Certificate, valid As Boolean, Optional status As String = "")
        Try
            ' When the output name is blank or names no existing file, the input path is shown in
            ' its place.
            If Trim(outputname) = "" OrElse Not New FileInfo(outputname).Exists Then
                outputname = fullpath
            End If
            With frmMain.ListViewResults
                Dim fi As FileInfo = New FileInfo(fullpath)
                Dim item As ListViewItem = .Items.Add(fi.Name)
                If valid Then
                    item.ImageIndex = StatusImages.Valid
                Else
                    item.ImageIndex = StatusImages.Invalid
                End If
                If certInfo IsNot Nothing Then
                    ' An invalid date range overrides the valid or invalid icon with Unknown. It
                    ' also replaces any status passed in by the caller.
                    If certInfo.CertificateDatesValid = StringEN.SignerStatusCertificateStatusNotValid Then
                        item.ImageIndex = StatusImages.Unknown
                        status = certInfo.StatusMessage + " Certificate date range invalid."
                    End If
                    item.SubItems.Add(certInfo.CertificateIssuer)
                    item.SubItems.Add(certInfo.SubjectName)
                Else
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                End If
                fi = New FileInfo(outputname)
                item.SubItems.Add(fi.FullName)
                If certInfo IsNot Nothing Then
                    ' Tag gets a new classX509Certificate built from certInfo rather than certInfo
                    ' itself, which the signing run reuses for every file.
                    item.Tag = New classX509Certificate(certInfo)
                    item.SubItems.Add(certInfo.SignedBy)
                    item.SubItems.Add(certInfo.SignedDate)
                    item.SubItems.Add(certInfo.LegalReference)
                    item.SubItems.Add(certInfo.QualifyingStatement)
                    If status = "" Then
                        item.SubItems.Add(certInfo.StatusMessage)
                    Else
                        item.SubItems.Add(status)
                    End If
                Else
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                    item.SubItems.Add("")
                End If
            End With

        Catch ex As Exception
            WriteLog("Exception in: " + System.Reflection.MethodBase.GetCurrentMethod().Name + " Reason: " + ex.Message)
            ' ignore
        End Try

    End Sub

    ''' <summary>
    ''' Icons used by the main interface
    ''' </summary>
    ''' <remarks></remarks>
    Public Enum StatusImages
        ''' <summary>
        ''' The values run from 0 to 8 in declared order and serve as ImageIndex positions, so
        ''' reordering them changes which image each row shows.
        ''' </summary>
        Issuer
        Subject
        Algorithm
        Valid
        Invalid
        Timestamp
        SignedBy
        Unknown
        Legal
    End Enum

#End Region

    ''' <summary>
    ''' This class uses IComparer to specify LV sort methods.
    ''' </summary>
    ''' <remarks></remarks>
    Public Class ListViewItemComparer
        Implements IComparer
        Private col As Integer = 0
        Private lv As ListView
        ''' <summary>
        ''' column selects the SubItems index, where 0 is the item's own text. listview supplies the
        ''' current sort direction at compare time.
        ''' </summary>
        Public Sub New(ByVal column As Integer, listview As ListView)
            col = column
            lv = listview
        End Sub
        Public Function Compare(ByVal x As Object, ByVal y As Object) As Integer _
           Implements System.Collections.IComparer.Compare
            Dim a_string As String = DirectCast(x, ListViewItem).SubItems(col).Text
            Dim b_string As String = DirectCast(y, ListViewItem).SubItems(col).Text

            Try
                ' String.Compare is culture-aware. Any Sorting value other than Ascending,
                ' including None, reverses the order by negating the result.
                Return If(lv.Sorting = SortOrder.Ascending, [String].Compare(a_string, b_string), [String].Compare(a_string, b_string) * -1)
            Catch ex As Exception
                ' Ignore.
            End Try
            Return 0
        End Function
    End Class

End Module
