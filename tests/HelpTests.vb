''' <summary>
''' Starts the main form and drives its help and file menu items, checking the text of each window
''' they open and the paths handed to a recording Notepad.
''' </summary>
Public Class HelpTests

    <Fact>
    Public Sub AboutAndReadmeShowTheProgramsOwnTexts()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Dim seen As List(Of String) = Answering(Function(window) DialogResult.Cancel,
                                                             Sub()
                                                                 main.AboutToolStripMenuItem.PerformClick()
                                                                 main.ReadmeToolStripMenuItem.PerformClick()
                                                             End Sub)
                    ' The first window is the About box, whose title is "About " plus the assembly
                    ' title.
                    Assert.StartsWith("About Security", seen(0))
                    Assert.Contains("Version 1.0.0.0", seen(0))
                    Assert.Contains("Copyright", seen(0))
                    ' The second window is the readme, read from README.md beside the assembly.
                    Assert.Contains("MONO_IOMAP=all xvfb-run -a dotnet test", seen(1))
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub ShowCertificateOnSignTabShowsTheChosenCertificate()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    ' Showing the chosen certificate is expected to open exactly one window, whose
                    ' text carries the subject name.
                    Dim seen As List(Of String) = Answering(Function(window) DialogResult.OK, Sub() main.ButtonShowCertificationSelect.PerformClick())
                    Assert.Contains("CN=Test Signer", Assert.Single(seen))
                    ExitMain(main)
                End Sub)
    End Sub

    <Fact>
    Public Sub LogFileAndResultFilesAreHandedToNotepad()
        RunOnUi(Sub()
                    ResetProgram()
                    ' Each path handed to Notepad is expected as one line of the record file, read
                    ' back with WaitForLines.
                    Dim record As String = RecordingNotepad()
                    Dim main As formMain = StartMain()
                    main.LogToolStripMenuItem.PerformClick()
                    Dim opened As String() = WaitForLines(record, 1)
                    Assert.Equal(New FileInfo(modMain.LogFileName).FullName, Assert.Single(opened))
                    ' This text in the status label would mean the log file failed to open.
                    Assert.NotEqual("Sorry - Could not open log file.", main.ToolStripStatusLabel1.Text)

                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim input As String = Path.Combine(NewFolder(), "large.xml")
                    ' Over a million characters of content, enough that opening the input is
                    ' expected to show the large-file message first.
                    File.WriteAllText(input, "<plan>" & New String("x"c, 1100000) & "</plan>")
                    SignFiles(input)
                    PressOnRow(main, 0)
                    Dim seen As List(Of String) = Answering(Function(window) DialogResult.OK,
                                                             Sub()
                                                                 main.InputFileToolStripMenuItem.PerformClick()
                                                                 main.OutputFileToolStripMenuItem.PerformClick()
                                                             End Sub)
                    Assert.Contains("This is a large file.", seen(0))
                    opened = WaitForLines(record, 3)
                    ' After the log file come the input path and the output path, which is the
                    ' input's name with the "_Signed" suffix before its extension.
                    Assert.Equal({input, Path.Combine(Path.GetDirectoryName(input), "large_Signed.xml")}, opened.Skip(1).ToArray())
                    ExitMain(main)
                End Sub)
    End Sub
End Class
