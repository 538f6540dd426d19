' Runs the main window of an XML signing tool. On load it restores saved settings, opens the log
' and picks the signing certificate, either from a certificate list by a stored identifier or from
' a password-protected PFX file, and then enables signing only when a certificate is present. The
' sign and verify buttons pass the chosen file names to SignXMLFiles and VerifyXMLFiles through
' shared variables and disable the controls while those calls run. Each mouse-down on
' ListViewResults stores the row under the pointer, and the context menu and the open and show
' actions read that row's Tag and Path column. Closing the window saves the settings, closes the
' log and sets ProgramExited.
Imports System.ComponentModel
Imports System.Security.Cryptography.X509Certificates
Imports System.Windows.Forms
Imports RenlaVik.modMain

Public Class formMain
    ''' <summary>
    ''' Stays False until the load handler finishes, so status-text changes made during startup are
    ''' not written to the log.
    ''' </summary>
    Private FormLoaded As Boolean = False

    ''' <summary>
    ''' These values match the column order of ListViewResults.
    ''' </summary>
    Public Enum Cols As Integer
        ''' <summary>
        ''' These values are used directly as SubItems indexes, for example Cols.Path and
        ''' Cols.Statement, so renumbering them without moving the columns makes every lookup read
        ''' the wrong column.
        ''' </summary>
        Name = 0
        Issuer = 1
        Subject = 2
        Path = 3
        SignedBy = 4
        Timestamp = 5
        Rule = 6
        Statement = 7
        Status = 8
    End Enum

    Private Sub formMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Reading the identifier throws when CertInfoSelect or its Identifier is Nothing. The
        ' empty Catch lets the settings below still be saved in that case.
        Try
            CertificateSettings.Identifier = CertInfoSelect.Identifier.ToString
        Catch ex As Exception

        End Try

        CertificateSettings.SaveSettings()
        ProfSealInfo.SaveSettings()
        CloseLog()

        ' ProgramExited is set only after the settings are saved and the log is closed.
        ProgramExited = True
    End Sub

    ''' <summary>
    ''' Returns a certificate only when the file loads with the given password and carries a private
    ''' key. A missing file, a wrong password or a file without a key all return Nothing, because
    ''' every exception is swallowed.
    ''' </summary>
    Private Function getCertificateFromPFX(name As String, password As String) As X509Certificate2
        Try
            Dim cert As X509Certificate2 = New X509Certificate2(System.IO.File.ReadAllBytes(name), password)

            If cert.HasPrivateKey Then
                ' The certificate returned is a second instance built by reading the file again,
                ' not the instance that was just checked.
                Return New X509Certificate2(System.IO.File.ReadAllBytes(name), password)
            End If
        Catch
        End Try
        Return Nothing
    End Function

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        ' Stores this instance in the shared frmMain reference that other code uses to reach the
        ' form's controls, as the verify handler does.
        frmMain = Me
        CreateTempFolder()
        ' Settings must be loaded before the certificate is chosen below, because the choice reads
        ' the store flag, the stored identifier and the PFX path and password from
        ' CertificateSettings.
        CertificateSettings.GetSettings()
        InitLog()

        CertificateList.Load()

        If CertificateSettings.RadioButtonWindowsCertficateStoreChecked Then
            ' The identifier string is the one saved by the FormClosing handler, so the previous
            ' session's certificate is selected again.
            CertInfoSelect = CertificateList.GetCurrent(New classX509Certificate.classCertificateIdentifier(CertificateSettings.Identifier))
        Else
            Dim cert As X509Certificate2 = getCertificateFromPFX(CertificateSettings.PFXCertificateFile, CertificateSettings.PFXCertificateFilePassword)
            If cert IsNot Nothing Then
                CertInfoSelect = New classX509Certificate(cert)
            End If
        End If

        If CertInfoSelect Is Nothing Then
            ' A named placeholder keeps CertInfoSelect non-null, so the next line and later
            ' handlers can read its Certificate property without a null check.
            CertInfoSelect = New classX509Certificate("Not Available")
        End If
        getCertificateInfo(CertInfoSelect.Certificate, ListViewCertiticateInfo)

        ' The Certificate test decides whether a placeholder left from the step above can enable
        ' signing.
        If CertInfoSelect Is Nothing OrElse CertInfoSelect.Certificate Is Nothing Then
            ButtonShowCertificationSelect.Enabled = False
            ButtonSignXML.Enabled = False
        Else
            ButtonShowCertificationSelect.Enabled = True
            ButtonSignXML.Enabled = True

        End If
        ' Seal settings load after the certificate is chosen. FormLoaded is set right after, so
        ' logging of status text starts here.
        ProfSealInfo.GetSettings()
        FormLoaded = True

        ' The menu check shows the inverse of Exclude: checked means the seal information is
        ' included.
        ProfessionalInfoToolStripMenuItem.Checked = Not ProfSealInfo.Exclude

        ' When ProfSealInfo reports Updated, the user is warned and the seal dialog opens modally
        ' before the window can be used.
        If ProfSealInfo.Updated = True Then
            MessageBox.Show("Program settings updated. Verify Professional Seal Information", "Professional Seal Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Dim frm As New formProfessionalSealInfo
            frm.ShowDialog(Me)
        End If
    End Sub

    ''' <summary>
    ''' Once loading is done, every change to the status text is also written to the log, so status
    ''' messages double as log entries.
    ''' </summary>
    Private Sub ToolStripStatusLabel1_TextChanged(sender As Object, e As EventArgs) Handles ToolStripStatusLabel1.TextChanged
        If FormLoaded Then
            WriteLog(ToolStripStatusLabel1.Text, True)
        End If
    End Sub


    Private Sub ExitToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ExitToolStripMenuItem.Click
        Close()
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
        Dim frm As New formAbout
        frm.ShowDialog(Me)
    End Sub

    Private Sub ReadmeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReadmeToolStripMenuItem.Click
        Dim frm As New formBrowser
        frm.ShowDialog(Me)
    End Sub

    Private Sub LogToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LogToolStripMenuItem.Click
        OpenLogFile()
    End Sub

    Private Sub SetDefaultsToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SetDefaultsToolStripMenuItem.Click
        ' The dialog opens at the current output folder, and the setting changes only when the
        ' user confirms with OK.
        With FolderBrowserDialogOutput
            .SelectedPath = CertificateSettings.OutputFolder
            If FolderBrowserDialogOutput.ShowDialog = Windows.Forms.DialogResult.OK Then
                CertificateSettings.OutputFolder = FolderBrowserDialogOutput.SelectedPath
                ToolStripStatusLabel1.Text = "Output folder set to - " & CertificateSettings.OutputFolder
            End If
        End With
    End Sub

    Private Sub SetDefaultSuffixToolStripMenuItem_DropDownOpening(ByVal sender As Object, ByVal e As EventArgs) Handles SetDefaultSuffixToolStripMenuItem.DropDownOpening
        ' Refreshes the box from the stored suffix each time the menu opens. This raises
        ' TextChanged, which writes the same value back to the settings.
        ToolStripTextBoxSuffix.Text = CertificateSettings.OutputSuffix

    End Sub

    ''' <summary>
    ''' KeyDown records whether the key was backspace. The KeyPress that follows uses
    ''' this to let backspace through the character filter.
    ''' </summary>
    Private keyflag As Boolean = False

    Private Sub ToolStripTextBoxSuffix_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles ToolStripTextBoxSuffix.KeyDown
        ' Enter or Tab closes the whole output menu. No separate save is needed, because
        ' TextChanged already stored each edit.
        If e.KeyCode = Keys.Enter OrElse e.KeyCode = Keys.Tab Then
            OutputOptionsToolStripMenuItem.HideDropDown()
        End If

        If e.KeyCode = Keys.Back Then
            keyflag = True 'If backspace key 
        Else
            keyflag = False
        End If

    End Sub

    Private Sub ToolStripTextBoxSuffix_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles ToolStripTextBoxSuffix.KeyPress
        If KeyValueOK(e.KeyChar) Then

        Else

            ' Setting Handled discards the character, so it never reaches the text box.
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Allows only ASCII letters, digits, underscore and hyphen. For example "_v2" is accepted,
    ''' while a space or "." is rejected. Backspace is allowed through the flag set by KeyDown.
    ''' </summary>
    Private Function KeyValueOK(ByVal key As Char)

        If keyflag = True Then Return True
        If key >= "a" And key <= "z" Then
            Return True
        ElseIf key >= "A" And key <= "Z" Then
            Return True
        End If

        If key >= "0" And key <= "9" Then Return True

        If key = "_" OrElse key = "-" Then
            Return True
        End If

        Return False
    End Function

    Private Sub ToolStripTextBoxSuffix_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ToolStripTextBoxSuffix.TextChanged
        ' Every edit goes straight into the settings, so the suffix in effect is whatever the box
        ' holds at that moment.
        CertificateSettings.OutputSuffix = ToolStripTextBoxSuffix.Text
    End Sub

    Private Sub OutputOptionsToolStripMenuItem_DropDownClosed(ByVal sender As Object, ByVal e As EventArgs) Handles OutputOptionsToolStripMenuItem.DropDownClosed
        Dim folder As String = CertificateSettings.OutputFolder
        ' An empty or whitespace-only folder is shown as "Not specified". With the suffix
        ' "_signed" the status line reads: Output folder - "Not specified" : Output suffix -
        ' "_signed".
        If Trim(folder) = "" Then
            folder = "Not specified"
        End If
        ToolStripStatusLabel1.Text = "Output folder - """ & folder & """ : Output suffix - """ & CertificateSettings.OutputSuffix & """"
    End Sub

    Private Sub OutputOptionsToolStripMenuItem_DropDownOpened(ByVal sender As Object, ByVal e As EventArgs) Handles OutputOptionsToolStripMenuItem.DropDownOpened
        Dim folder As String = CertificateSettings.OutputFolder
        ' Shows the same summary as the closing handler, so the status line reflects the settings
        ' both when the menu opens and when it closes.
        If Trim(folder) = "" Then
            folder = "Not specified"
        End If
        ToolStripStatusLabel1.Text = "Output folder - """ & folder & """ : Output suffix - """ & CertificateSettings.OutputSuffix & """"
    End Sub

    Private Sub ProfessionalInfoToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ProfessionalInfoToolStripMenuItem.Click
        Dim frm As New formProfessionalSealInfo
        frm.ShowDialog(Me)

        ' The dialog can change Exclude, so the menu check is read again after the dialog closes.
        ProfessionalInfoToolStripMenuItem.Checked = Not ProfSealInfo.Exclude
    End Sub

    Private Sub ContextMenuStripResults_Opening(ByVal sender As Object, ByVal e As CancelEventArgs) Handles ContextMenuStripResults.Opening
        ' The menu is cancelled when the list is empty or the last mouse-down hit no row. After
        ' Clear List the stored row still exists, but the count test blocks the menu.
        If ListViewResults.Items.Count = 0 Then
            e.Cancel = True
            Return
        End If

        If CurrentResultsLVI Is Nothing Then
            e.Cancel = True
            Return
        End If

        Try
            ' The Tag holds the input file name. The Path column holds the output file.
            Dim certinfo As classX509Certificate = TryCast(CurrentResultsLVI.Tag, classX509Certificate)

            ' The Tag is expected to hold a classX509Certificate. If it holds anything else,
            ' TryCast returns Nothing, the next access throws, and the empty Catch leaves the menu
            ' items as they were last set.
            Dim diInput As System.IO.DirectoryInfo = New System.IO.FileInfo(certinfo.Filename).Directory
            Dim diOutput As System.IO.DirectoryInfo = New System.IO.FileInfo(CurrentResultsLVI.SubItems(Cols.Path).Text).Directory

            Dim inputfolder As String = diInput.FullName
            Dim inputfile As String = certinfo.Filename
            Dim outputfolder As String = diOutput.FullName
            ' The output path goes through FileInfo.FullName while the input name is compared as
            ' stored, so the two strings match only when the input name is already in full form.
            Dim outputfile As String = New System.IO.FileInfo(CurrentResultsLVI.SubItems(Cols.Path).Text).FullName

            ' When input and output are the same file or folder, a single "same" item replaces the
            ' separate input and output items.
            If inputfile = outputfile Then
                OpenFileToolStripMenuItemSame.Visible = True
                OpenFileToolStripMenuItem.Visible = False
            Else
                OpenFileToolStripMenuItemSame.Visible = False
                OpenFileToolStripMenuItem.Visible = True
            End If
            If inputfolder = outputfolder Then
                OpenFolderToolStripMenuItemSame.Visible = True
                OpenFolderToolStripMenuItem.Visible = False
            Else
                OpenFolderToolStripMenuItemSame.Visible = False
                OpenFolderToolStripMenuItem.Visible = True
            End If


            ' Rows without a certificate keep Show Certificate visible but disabled.
            If certinfo.Certificate Is Nothing Then
                ShowCertificateToolStripMenuItem.Enabled = False
            Else
                ShowCertificateToolStripMenuItem.Enabled = True
            End If
            ' The menu item is hidden when the Qualifying Statement column is blank.
            If Trim(CurrentResultsLVI.SubItems(Cols.Statement).Text) <> "" Then
                ShowQualifyingStatementToolStripMenuItem.Visible = True
            Else
                ShowQualifyingStatementToolStripMenuItem.Visible = False
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub ShowCertificateToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowCertificateToolStripMenuItem.Click
        DisplayCertificate()
    End Sub

    Private Sub ShowQualifyingStatementToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ShowQualifyingStatementToolStripMenuItem.Click
        MsgBox(CurrentResultsLVI.SubItems(Cols.Statement).Text, MsgBoxStyle.Information, "Qualifying Statement")
    End Sub

    Private Sub InputFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InputFolderToolStripMenuItem.Click
        OpenInputFolder()
    End Sub

    Private Sub OutputFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutputFolderToolStripMenuItem.Click
        OpenOutputFolder()
    End Sub

    Private Sub OpenOutputFolder()
        Try
            ' The output location comes from the Path column text of the clicked row. If the path
            ' is empty or invalid, nothing happens.
            Dim di As New System.IO.FileInfo(CurrentResultsLVI.SubItems(Cols.Path).Text)
            OpenContent(di.Directory)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenFolderToolStripMenuItemSame_Click(sender As Object, e As EventArgs) Handles OpenFolderToolStripMenuItemSame.Click
        ' This item is shown only when the input and output folders are equal, so opening the
        ' input folder opens both.
        OpenInputFolder()
    End Sub

    Private Sub OpenInputFolder()
        Try
            Dim certinfo As classX509Certificate = TryCast(CurrentResultsLVI.Tag, classX509Certificate)
            Dim diInput As System.IO.DirectoryInfo = New System.IO.FileInfo(certinfo.Filename).Directory
            OpenContent(diInput)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' One handler serves both the input-file item and the same-file item, since in the same-file
    ''' case they open the same file.
    ''' </summary>
    Private Sub InputFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InputFileToolStripMenuItem.Click, OpenFileToolStripMenuItemSame.Click
        OpenInputFile()
    End Sub

    Private Sub OpenInputFile()
        Try
            Dim certinfo As classX509Certificate = TryCast(CurrentResultsLVI.Tag, classX509Certificate)
            Dim fiInput As New System.IO.FileInfo(certinfo.Filename)
            OpenFile(fiInput)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OutputFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OutputFileToolStripMenuItem.Click
        OpenOutputFile()
    End Sub

    Private Sub OpenOutputFile()
        Try
            Dim fiOutput As New System.IO.FileInfo(CurrentResultsLVI.SubItems(Cols.Path).Text)
            OpenFile(fiOutput)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub OpenFile(fi As System.IO.FileInfo)
        Try

            ' Files over 1 MiB need confirmation first. For example, 3,670,016 bytes is 3670016 /
            ' 1048576 = 3.5, so the dialog title reads "Opening 3.5 MB File!". If the file no
            ' longer exists, reading Length throws and the Catch skips opening it.
            If fi.Length > 1024 * 1024 Then 'More than 1MB
                Dim msg As String = "Opening " & Format(fi.Length / (1024 * 1024.0), "0.0") & " MB File!"
                If MsgBox("This is a large file. Are you sure you want to open?", MsgBoxStyle.Information + MsgBoxStyle.OkCancel, msg) <> MsgBoxResult.Ok Then
                    Return
                End If
            End If
            OpenContent(fi)

        Catch ex As Exception

        End Try
    End Sub

    Private Sub ButtonSignXML_Click(sender As Object, e As EventArgs) Handles ButtonSignXML.Click
        With OpenFileDialogSelectXMLFilestoSign
            Dim folder As String = Trim(CertificateSettings.InputFolder)
            ' The dialog starts in the remembered input folder only if that folder still exists.
            ' Otherwise the dialog keeps its own default.
            If folder <> vbNullString Then
                Dim diInput As New System.IO.DirectoryInfo(folder)
                If diInput.Exists Then
                    .InitialDirectory = folder
                End If
            End If
            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                ' SignXMLFiles reads the chosen names from this shared variable, so it has to be
                ' assigned before the call.
                XMLInputFileNames = .FileNames
                Try
                    Dim fiInput As New System.IO.FileInfo(.FileNames(0))
                    ' The folder of the first selected file becomes the starting folder for the
                    ' next signing run.
                    CertificateSettings.InputFolder = fiInput.Directory.FullName
                Catch ex As Exception

                End Try

                ' Signing, certificate selection, verification and the output options are disabled
                ' until SignXMLFiles returns, then all four are enabled again.
                ButtonSignXML.Enabled = False
                ButtonChooseCertificate.Enabled = False
                ButtonVerifyXML.Enabled = False
                OutputOptionsToolStripMenuItem.Enabled = False

                SignXMLFiles()

                ButtonSignXML.Enabled = True
                ButtonChooseCertificate.Enabled = True
                ButtonVerifyXML.Enabled = True
                OutputOptionsToolStripMenuItem.Enabled = True
            End If
        End With
    End Sub

    Private Sub ButtonVerifyXML_Click(sender As Object, e As EventArgs) Handles ButtonVerifyXML.Click
        With OpenFileDialogSelectXMLFiletoVerify
            ' Verification starts in the output folder, where signed files are written, but only
            ' if that folder exists.
            Dim folder As String = Trim(CertificateSettings.OutputFolder)
            If folder <> vbNullString Then
                Dim diOutput As New System.IO.DirectoryInfo(CertificateSettings.OutputFolder)
                If diOutput.Exists Then
                    .InitialDirectory = CertificateSettings.OutputFolder
                End If
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then

                ' VerifyXMLFiles reads the file names from this shared variable.
                XMLFileNamesSigned = .FileNames

                ' The sign button's earlier state is restored afterwards, rather than set to True,
                ' so verifying does not enable signing when no certificate is loaded.
                Dim buttonsignState As Boolean = frmMain.ButtonSignXML.Enabled

                ButtonSignXML.Enabled = False
                ButtonChooseCertificate.Enabled = False
                ButtonVerifyXML.Enabled = False

                VerifyXMLFiles()

                ButtonSignXML.Enabled = buttonsignState
                ButtonChooseCertificate.Enabled = True
                ButtonVerifyXML.Enabled = True
            End If
        End With
    End Sub

    Private Sub ButtonChooseCertificate_Click(sender As Object, e As EventArgs) Handles ButtonChooseCertificate.Click
        ' After OK, the handler reads the shared CertInfoSelect rather than a value returned by
        ' the dialog.
        Dim frm As New formCertificate(False, "")

        ToolStripStatusLabel1.Text = "Select certficate ..."
        If frm.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            If CertInfoSelect Is Nothing = False Then
                getCertificateInfo(CertInfoSelect.Certificate, ListViewCertiticateInfo)
                ButtonShowCertificationSelect.Enabled = True
                ButtonSignXML.Enabled = True

                With ProfSealInfo

                    ' The seal signatory always follows the newly selected certificate's display
                    ' name. The seal dialog opens only when seal information is not excluded.
                    .Signatory = CertInfoSelect.DisplayName

                    If .Exclude = False Then
                        Dim prof As New formProfessionalSealInfo
                        prof.ShowDialog(Me)

                        ProfessionalInfoToolStripMenuItem.Checked = Not ProfSealInfo.Exclude
                    End If
                End With


            End If
        End If
        ' The status goes back to "Ready" whether the dialog was confirmed or cancelled.
        ToolStripStatusLabel1.Text = "Ready"
    End Sub

    Private Sub ShowCertificate(certinfo As classX509Certificate)
        If certinfo Is Nothing = False Then
            Try
                ToolStripStatusLabel1.Text = "Showing certficate for - " & certinfo.SubjectName
                X509Certificate2UI.DisplayCertificate(certinfo.Certificate, Me.Handle)
            Catch ex As Exception
                ' The error text lands on the status label and in the log. The final "Ready" then
                ' replaces it on the label, so the log keeps the lasting record.
                frmMain.ToolStripStatusLabel1.Text = "Exception in: " & Reflection.MethodBase.GetCurrentMethod().Name & " Reason: " & ex.Message

                WriteLog("Exception in: " & Reflection.MethodBase.GetCurrentMethod().Name & " Reason: " & ex.Message, True)
            End Try
        End If

        ToolStripStatusLabel1.Text = "Ready"
    End Sub

    Private Sub ButtonShowCertificate_Click(sender As Object, e As EventArgs) Handles ButtonShowCertificateVerify.Click, ButtonShowCertificationSelect.Click
        ' One handler serves both buttons. The verify button shows CertInfoVerify, and any other
        ' sender shows the selected signing certificate.
        If sender Is ButtonShowCertificateVerify Then
            ShowCertificate(CertInfoVerify)
        Else
            ShowCertificate(CertInfoSelect)
        End If
    End Sub

    Private Sub DisplayCertificate()
        If CurrentResultsLVI IsNot Nothing Then
            Try
                Dim certinfo As classX509Certificate = TryCast(CurrentResultsLVI.Tag, classX509Certificate)
                ' Uses the certificate stored in the clicked row's Tag. A row without one only
                ' produces a status message.
                If certinfo Is Nothing = False AndAlso certinfo.Certificate Is Nothing = False Then
                    frmMain.ToolStripStatusLabel1.Text = "Ready"
                    X509Certificate2UI.DisplayCertificate(certinfo.Certificate, Me.Handle)
                Else
                    frmMain.ToolStripStatusLabel1.Text = "Certificate information is not available."
                End If

            Catch ex As Exception
                frmMain.ToolStripStatusLabel1.Text = "Exception in: " & Reflection.MethodBase.GetCurrentMethod().Name & " Reason: " & ex.Message

                WriteLog("Exception in: " & Reflection.MethodBase.GetCurrentMethod().Name & " Reason: " & ex.Message, True)
            End Try
        End If
    End Sub

    Private Sub ListViewResults_MouseDoubleClick(sender As Object, e As MouseEventArgs) Handles ListViewResults.MouseDoubleClick
        DisplayCertificate()
    End Sub


    Private Sub ListViews_ColumnClick(sender As Object, e As ColumnClickEventArgs) Handles ListViewResults.ColumnClick
        Dim tmpListView As ListView = CType(sender, ListView)

        ' Each header click flips the sort order no matter which column was clicked, so switching
        ' columns also reverses the direction.
        If tmpListView.Sorting = SortOrder.Ascending Then
            tmpListView.Sorting = SortOrder.Descending
        Else
            tmpListView.Sorting = SortOrder.Ascending
        End If

        ' The comparer gets the clicked column and the list view, and it is detached once the sort
        ' is done.
        tmpListView.ListViewItemSorter = New ListViewItemComparer(e.Column, tmpListView)
        tmpListView.Sort()
        tmpListView.ListViewItemSorter = Nothing
    End Sub

    ''' <summary>
    ''' The row under the last mouse-down in the results list, or Nothing when the click hit empty
    ''' space. The context menu and the open and show actions all act on it.
    ''' </summary>
    Private CurrentResultsLVI As ListViewItem

    Private Sub ListViewResults_MouseDown(sender As Object, e As MouseEventArgs) Handles ListViewResults.MouseDown
        CurrentResultsLVI = ListViewResults.GetItemAt(e.X, e.Y)
    End Sub

    Private Sub ClearListToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearListToolStripMenuItem.Click
        ' Only the rows are cleared. CurrentResultsLVI still points at the removed row until the
        ' next mouse-down replaces it.
        ListViewResults.Items.Clear()
    End Sub
End Class
