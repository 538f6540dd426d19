Imports System.Xml

Public Class SigningTests

    ''' <summary>
    ''' Signs one file with default settings. It checks the seal element and the order of its
    ''' children, the one embedded certificate, the status line and every cell of the Results row.
    ''' </summary>
    <Fact>
    Public Sub SigningOneFileWritesSealSignatureAndResultsRow()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim folder As String = NewFolder()
                    Dim input As String = WriteXml(folder, "plan.xml")

                    ' One second is taken off because the seal time has whole seconds. A start
                    ' time with fractions could otherwise lie after the truncated time and fail
                    ' the range check.
                    Dim before As Date = Now.AddSeconds(-1)
                    SignFiles(input)
                    Dim after As Date = Now

                    Dim output As String = Path.Combine(folder, "plan_Signed.xml")
                    Dim doc As New XmlDocument
                    doc.Load(output)
                    ' XmlNode's two-argument indexer returns the first child with that local name
                    ' in that namespace.
                    Dim seal As XmlNode = doc.DocumentElement("ProfessionalSealInfo", "http://www.roads.example/ecso")
                    ' The seal must hold exactly these four children, in this order.
                    Assert.Equal({"legalReference", "DateTime", "Signatory", "QualifyingStatement"}, seal.ChildNodes.Cast(Of XmlNode).Select(Function(n) n.LocalName).ToArray())
                    Assert.Equal("Test Signer", seal("Signatory", seal.NamespaceURI).InnerText)
                    Assert.Equal(1, doc.GetElementsByTagName("X509Certificate", "http://www.w3.org/2000/09/xmldsig#").Count)
                    Assert.Equal("XML file signed as - " & output, main.ToolStripStatusLabel1.Text)
                    Dim row As String() = Cells(main.ListViewResults.Items(0))
                    ' Only the first five cells are compared here, the last of them being the
                    ' output path.
                    Assert.Equal({"plan.xml", "Test Signer", "Test Signer", output, "Test Signer"}, row.Take(5).ToArray())
                    ' The expected suffix is the local UTC offset in whole hours, with a sign,
                    ' followed by :00. An offset of minus five hours gives -5:00, so the cell is
                    ' 19 + 5 = 24 characters long.
                    Dim offset As String = TimeZoneInfo.Local.GetUtcOffset(after).Hours.ToString("+0;-0") & ":00"
                    Assert.Equal(19 + offset.Length, row(5).Length)
                    Assert.EndsWith(offset, row(5))
                    ' The first 19 characters are parsed as a local time to the second, and it
                    ' must lie between the readings taken before and after signing.
                    Assert.InRange(Date.ParseExact(row(5).Substring(0, 19), "yyyy-MM-ddTHH:mm:ss", Nothing), before, after)
                    ' The Results cell and the seal's DateTime hold the same string.
                    Assert.Equal(row(5), seal("DateTime", seal.NamespaceURI).InnerText)
                    ' Cells 6 to 8 are the rule text, the default qualifying statement and the
                    ' status message.
                    Assert.Equal({"Rule 61G15-23.004, F.A.C.", Global.RenlaVik.My.MySettings.Default.QualifyingStatement, "File signed successfully."}, row.Skip(6).ToArray())
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' Signs two files into a chosen folder with a -v2 suffix, then one XML file together with one
    ''' text file. It checks the batch status, the switch to the Results tab, the outputs and the
    ''' failure row.
    ''' </summary>
    <Fact>
    Public Sub SigningSeveralFilesReportsEachAndTheBatch()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim folder As String = NewFolder()
                    Dim output As String = NewFolder()
                    ' These are set straight on the shared settings, skipping the Output Options
                    ' menu.
                    modMain.CertificateSettings.OutputFolder = output
                    modMain.CertificateSettings.OutputSuffix = "-v2"

                    SignFiles(WriteXml(folder, "a.xml"), WriteXml(folder, "b.xml"))
                    Assert.Equal("All XML files signed.", main.ToolStripStatusLabel1.Text)
                    Assert.Same(main.TabPageResults, main.TabControlMain.SelectedTab)
                    Assert.True(File.Exists(Path.Combine(output, "a-v2.xml")))
                    Assert.True(File.Exists(Path.Combine(output, "b-v2.xml")))

                    Dim text As String = Path.Combine(folder, "notes.txt")
                    File.WriteAllText(text, "not XML")
                    SignFiles(WriteXml(folder, "c.xml"), text)
                    Assert.Equal("At least one file FAILED to sign.", main.ToolStripStatusLabel1.Text)
                    ' Results rows build up across batches: a.xml and b.xml take rows 0 and 1, and
                    ' c.xml takes row 2, which puts notes.txt at index 3.
                    Dim failed As String() = Cells(main.ListViewResults.Items(3))
                    Assert.Equal("notes.txt", failed(0))
                    ' Cell 8 holds the row's status, which here is the XML parser's message.
                    Assert.Contains("Data at the root level is invalid", failed(8))
                    ' A file that fails leaves no output behind.
                    Assert.False(File.Exists(Path.Combine(output, "notes-v2.txt")))
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' The first of three files is a named pipe that blocks the worker until Cancel has been
    ''' clicked. Only that file gets a row, nothing is written, and afterwards the cancel flag is
    ''' back to False.
    ''' </summary>
    <Fact>
    Public Sub CancelDuringAFileStopsSigning()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim folder As String = NewFolder()
                    Dim pipe As String = Path.Combine(folder, "pipe.xml")
                    ' The pipe goes first so the worker is waiting on it when Cancel arrives;
                    ' b.xml and c.xml must then get no rows and no output.
                    CancelWhileReading(pipe, Sub() SignFiles(pipe, WriteXml(folder, "b.xml"), WriteXml(folder, "c.xml")))
                    Assert.Equal("Signing process canceled.", main.ToolStripStatusLabel1.Text)
                    Assert.Equal(1, main.ListViewResults.Items.Count)
                    Assert.Equal("Signing process canceled.", Cells(main.ListViewResults.Items(0)).Last())
                    Assert.False(File.Exists(Path.Combine(folder, "pipe_Signed.xml")))
                    Assert.False(File.Exists(Path.Combine(folder, "b_Signed.xml")))
                    Assert.False(modMain.ProcessingCanceled)
                    ExitMain(main)
                End Sub)
    End Sub

    ''' <summary>
    ''' Makes one file fail. The worker's exception line must appear exactly once in the Log tab and
    ''' once in the log file, and the status line must name the failed file.
    ''' </summary>
    <Fact>
    Public Sub WorkerLogLinesReachTheLogTabOnceTheFileIsDone()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim text As String = Path.Combine(NewFolder(), "notes.txt")
                    File.WriteAllText(text, "not XML")

                    SignFiles(text)

                    ' Only the start of the line is matched, so the rest of the parser's message
                    ' may vary.
                    Dim failure = Function(line As String) line.StartsWith("Exception in: SignXMLFile_DoWork Reason: Data at the root level is invalid")
                    ' Single fails on no match and on duplicates, so a line that reached the tab
                    ' twice would be caught as well.
                    Assert.Single(main.ListViewLog.Items.Cast(Of ListViewItem).Select(Function(item) item.Text).Where(failure))
                    Assert.Single(File.ReadAllLines(modMain.LogFileName).Where(failure))
                    Assert.Equal("FAILED to sign file - " & text, main.ToolStripStatusLabel1.Text)
                    ExitMain(main)
                End Sub)
    End Sub
End Class
