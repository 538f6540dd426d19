Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Security.Cryptography.X509Certificates
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs each test on one long-lived user-interface thread, as the program runs, and answers the
''' modal windows that a job opens.
''' </summary>
Public Module TestHelpers
    Private ReadOnly Work As New BlockingCollection(Of Action)
    Private UiThread As Thread

    ''' <summary>
    ''' Runs body on the UI thread and rethrows what it throws.
    ''' </summary>
    Public Sub RunOnUi(body As Action)
        If UiThread Is Nothing Then
            UiThread = New Thread(Sub()
                                      SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                      For Each item As Action In Work.GetConsumingEnumerable()
                                          item()
                                      Next
                                  End Sub) With {.IsBackground = True}
            UiThread.SetApartmentState(ApartmentState.STA)
            UiThread.Start()
        End If
        Dim failure As Exception = Nothing
        Using done As New ManualResetEventSlim
            Work.Add(Sub()
                         Try
                             body()
                         Catch ex As Exception
                             failure = ex
                         Finally
                             done.Set()
                         End Try
                     End Sub)
            done.Wait()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ''' <summary>
    ''' Forgets every saved setting and the log, and starts the shared state afresh.
    ''' </summary>
    Public Sub ResetProgram()
        For Each section As String In {"Settings", "ProfessionalSeal"}
            Try
                DeleteSetting(GetType(formMain).Assembly.GetName.Name, section)
            Catch
                ' Nothing saved yet.
            End Try
        Next
        File.Delete(modMain.LogFileName)
        FreshState()
    End Sub

    ''' <summary>
    ''' The shared state of a program that has just started.
    ''' </summary>
    Private Sub FreshState()
        For Each form As Form In Application.OpenForms.Cast(Of Form).ToList()
            form.Dispose()
        Next
        modMain.CertificateSettings = New classSettings
        modMain.ProfSealInfo = New classProfessionalSealInfo
        modMain.CertInfoSelect = Nothing
        modMain.CertInfoVerify = Nothing
        modMain.ProcessingCanceled = False
        modMain.ProgramExited = False
    End Sub

    ''' <summary>
    ''' Creates and shows the main window as the program's start does, so its Load runs.
    ''' </summary>
    Public Function StartMain() As formMain
        Dim main As New formMain
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Closes the main window as the user does, which saves the settings.
    ''' </summary>
    Public Sub ExitMain(main As formMain)
        main.Close()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Exits the program and starts it again.
    ''' </summary>
    Public Function RestartMain(main As formMain) As formMain
        ExitMain(main)
        FreshState()
        Return StartMain()
    End Function

    Public Function DataFile(name As String) As String
        Return Path.Combine(Path.GetDirectoryName(GetType(TestHelpers).Assembly.Location), "data", name)
    End Function

    Public Function NewFolder() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "RenlaVikTests", Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        Return folder
    End Function

    ''' <summary>
    ''' Writes a small XML file into folder and returns its path.
    ''' </summary>
    Public Function WriteXml(folder As String, name As String) As String
        Dim file As String = Path.Combine(folder, name)
        IO.File.WriteAllText(file, "<plan><sheet number=""1"">Bridge</sheet></plan>")
        Return file
    End Function

    ''' <summary>
    ''' Signs the files as Apply Signature does once they are chosen.
    ''' </summary>
    Public Sub SignFiles(ParamArray files() As String)
        modMain.XMLInputFileNames = files
        SignXMLFiles()
    End Sub

    ''' <summary>
    ''' Verifies the files as Verify Signature does once they are chosen.
    ''' </summary>
    Public Sub VerifyFiles(ParamArray files() As String)
        modMain.XMLFileNamesSigned = files
        VerifyXMLFiles()
    End Sub

    ''' <summary>
    ''' Makes pipe a named pipe and runs body, which signs or verifies it first. The worker waits
    ''' while it reads the pipe: Cancel is clicked then, and only after that does the pipe give it
    ''' a document. A shell writes it, since Mono refuses a writer in this process while the file
    ''' is open for reading.
    ''' </summary>
    Public Sub CancelWhileReading(pipe As String, body As Action)
        Process.Start("mkfifo", """" & pipe & """").WaitForExit()
        Dim writer As New ProcessStartInfo("sh", "-c ""exec 3>$0; echo opened; read go; printf '<plan/>' >&3"" " & pipe) With {
            .UseShellExecute = False, .RedirectStandardInput = True, .RedirectStandardOutput = True}
        Using shell As Process = Process.Start(writer)
            Dim cancel = Threading.Tasks.Task.Run(Sub()
                                                      shell.StandardOutput.ReadLine()
                                                      modMain.frmMain.Invoke(Sub() Application.OpenForms.OfType(Of formProgressIndicator).First(Function(f) f.Visible).ButtonProcessCancel.PerformClick())
                                                      shell.StandardInput.WriteLine()
                                                  End Sub)
            body()
            cancel.Wait()
        End Using
    End Sub

    ''' <summary>
    ''' The cells of a Results row.
    ''' </summary>
    Public Function Cells(item As ListViewItem) As String()
        Return item.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(cell) cell.Text).ToArray()
    End Function

    ''' <summary>
    ''' Puts a notepad.exe on PATH that records each file it is handed, one line each, in the
    ''' returned file.
    ''' </summary>
    Public Function RecordingNotepad() As String
        Dim folder As String = NewFolder()
        Dim record As String = Path.Combine(folder, "opened")
        Dim script As String = Path.Combine(folder, "notepad.exe")
        File.WriteAllText(script, "#!/bin/sh" & vbLf & "echo ""$*"" >> '" & record & "'" & vbLf)
        Process.Start("chmod", "+x """ & script & """").WaitForExit()
        Environment.SetEnvironmentVariable("PATH", folder & Path.PathSeparator & Environment.GetEnvironmentVariable("PATH"))
        Return record
    End Function

    ''' <summary>
    ''' The lines of a file once it has count of them, waiting up to ten seconds.
    ''' </summary>
    Public Function WaitForLines(file As String, count As Integer) As String()
        For attempt As Integer = 1 To 100
            If IO.File.Exists(file) AndAlso IO.File.ReadAllLines(file).Length >= count Then Exit For
            Thread.Sleep(100)
        Next
        Return If(IO.File.Exists(file), IO.File.ReadAllLines(file), {})
    End Function

    ''' <summary>
    ''' Raises a protected Control event method, such as OnMouseDown, as the window system does.
    ''' </summary>
    Public Sub Raise(control As Control, method As String, args As EventArgs)
        control.GetType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic, Nothing, {args.GetType}, Nothing).Invoke(control, {args})
    End Sub

    ''' <summary>
    ''' Presses the right mouse button on a Results row, as the user does to open its menu.
    ''' </summary>
    Public Sub PressOnRow(main As formMain, index As Integer)
        Dim bounds As Rectangle = main.ListViewResults.Items(index).Bounds
        Raise(main.ListViewResults, "OnMouseDown", New MouseEventArgs(MouseButtons.Right, 1, bounds.X + 5, bounds.Y + bounds.Height \ 2, 0))
    End Sub

    ''' <summary>
    ''' Adds the public part of a test certificate to a store of the current user, as an import
    ''' does; Mono keeps no private key there.
    ''' </summary>
    Public Function AddToStore(pfx As String, name As StoreName) As X509Certificate2
        Dim certificate As New X509Certificate2(New X509Certificate2(File.ReadAllBytes(DataFile(pfx)), "secret").RawData)
        Dim store As New X509Store(name, StoreLocation.CurrentUser)
        store.Open(OpenFlags.ReadWrite)
        store.Add(certificate)
        store.Close()
        Return certificate
    End Function

    ''' <summary>
    ''' Chooses a PFX file's certificate through Choose Certificate and accepts the Professional
    ''' Info dialog that follows. Returns what the windows showed.
    ''' </summary>
    Public Function ChoosePfx(main As formMain, pfx As String, password As String, Optional savePassword As Boolean = False) As List(Of String)
        Return Answering(Function(window)
                             Dim dialog = TryCast(window, formCertificate)
                             If dialog IsNot Nothing Then
                                 dialog.RadioButtonPFXDigitalCertificateFile.Checked = True
                                 dialog.TextBoxPFXCertificateFile.Text = DataFile(pfx)
                                 dialog.TextBoxPFXCertificatePassword.Text = password
                                 dialog.CheckBoxSavePassword.Checked = savePassword
                                 If Not dialog.ButtonOK.Enabled Then Return DialogResult.Cancel
                                 dialog.ButtonOK.PerformClick()
                                 Return If(dialog.Visible, DialogResult.Cancel, DialogResult.None)
                             End If
                             If TypeOf window Is formProfessionalSealInfo Then
                                 DirectCast(window, formProfessionalSealInfo).ButtonOK.PerformClick()
                                 Return DialogResult.None
                             End If
                             Return DialogResult.OK
                         End Function, Sub() main.ButtonChooseCertificate.PerformClick())
    End Function

    ''' <summary>
    ''' While body runs, each modal window that opens is read (its title, its controls' texts and
    ''' a message box's text) and handed to answer, which acts on it and returns the result that
    ''' closes it (None: answer closed it). Returns what each window showed.
    ''' </summary>
    Public Function Answering(answer As Func(Of Form, DialogResult), body As Action) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        Dim failure As Exception = Nothing
        Using timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each window As Form In Application.OpenForms.Cast(Of Form).ToList()
                                           If window.Modal AndAlso window.Visible AndAlso handled.Add(window) Then
                                               seen.Add(TextsOf(window))
                                               ' Answered from the message loop, so the timer goes on
                                               ' ticking for a window that the answer opens.
                                               window.BeginInvoke(Sub()
                                                                      Dim result As DialogResult = DialogResult.Cancel
                                                                      Try
                                                                          result = answer(window)
                                                                      Catch ex As Exception
                                                                          failure = If(failure, ex)
                                                                      End Try
                                                                      If result <> DialogResult.None AndAlso Not window.IsDisposed Then window.DialogResult = result
                                                                  End Sub)
                                           End If
                                       Next
                                   End Sub
            timer.Start()
            body()
        End Using
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return seen
    End Function

    Public Function TextsOf(control As Control) As String
        Dim text As String = control.Text
        Dim message As FieldInfo = control.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic)
        If message IsNot Nothing Then text &= " " & message.GetValue(control)
        For Each child As Control In control.Controls
            text &= " " & TextsOf(child)
        Next
        Return text
    End Function

    ''' <summary>
    ''' The rows of a two-column list view as "label=value".
    ''' </summary>
    Public Function Rows(list As ListView) As List(Of String)
        Return list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text & "=" & item.SubItems(1).Text).ToList()
    End Function
End Module
