''' <summary>
''' Signs two files, then checks that the Name column sorts the Results list both ways, that the row
''' menu offers the items fitting the pressed row and shows its statement and certificate, and that
''' Clear List empties the list.
''' </summary>
Public Class ResultsTests

    <Fact>
    Public Sub ResultsListSortsAndItsMenuActsOnTheRow()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    ChoosePfx(main, "valid.pfx", "secret")
                    Dim folder As String = NewFolder()
                    modMain.CertificateSettings.OutputFolder = NewFolder()
                    ' b.xml is signed before a.xml, so the first sort visibly changes the order.
                    SignFiles(WriteXml(folder, "b.xml"), WriteXml(folder, "a.xml"))
                    Dim list As ListView = main.ListViewResults
                    Dim names = Function() String.Join(",", list.Items.Cast(Of ListViewItem).Select(Function(item) item.Text))

                    ' OnColumnClick is protected, so it is reached through Raise; a second click
                    ' on the same column reverses the order.
                    Raise(list, "OnColumnClick", New ColumnClickEventArgs(formMain.Cols.Name))
                    Assert.Equal("a.xml,b.xml", names())
                    Raise(list, "OnColumnClick", New ColumnClickEventArgs(formMain.Cols.Name))
                    Assert.Equal("b.xml,a.xml", names())

                    PressOnRow(main, 0)
                    main.ContextMenuStripResults.Show(list, Point.Empty)
                    ' A signed row has an output file apart from its input, so the plain Open File
                    ' item shows and the same-file one is hidden.
                    Assert.True(main.OpenFileToolStripMenuItem.Available)
                    Assert.False(main.OpenFileToolStripMenuItemSame.Available)
                    Assert.True(main.OpenFolderToolStripMenuItem.Available)
                    Assert.True(main.ShowQualifyingStatementToolStripMenuItem.Available)
                    main.ContextMenuStripResults.Close()
                    Dim seen As List(Of String) = Answering(Function(window) DialogResult.OK,
                                                             Sub()
                                                                 main.ShowQualifyingStatementToolStripMenuItem.PerformClick()
                                                                 main.ShowCertificateToolStripMenuItem.PerformClick()
                                                                 Raise(list, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
                                                             End Sub)
                    ' The statement shown is the default QualifyingStatement setting, trimmed for
                    ' the match.
                    Assert.Contains(Global.RenlaVik.My.MySettings.Default.QualifyingStatement.Trim, seen(0))
                    Assert.Contains("CN=Test Signer", seen(1))
                    ' A left double-click on the row shows the certificate as the menu item does.
                    Assert.Contains("CN=Test Signer", seen(2))
                    main.InputFolderToolStripMenuItem.PerformClick()
                    Assert.Equal("Sorry - Could not open folder.", main.ToolStripStatusLabel1.Text)

                    ' A verified file is its own input and output.
                    VerifyFiles(Path.Combine(modMain.CertificateSettings.OutputFolder, "a_Signed.xml"))
                    ' Row 2 is the row added by the verification, after the two signed rows.
                    PressOnRow(main, 2)
                    main.ContextMenuStripResults.Show(list, Point.Empty)
                    Assert.True(main.OpenFileToolStripMenuItemSame.Available)
                    Assert.False(main.OpenFileToolStripMenuItem.Available)
                    main.ContextMenuStripResults.Close()

                    ' Clear List removes every row, including the verified one.
                    main.ClearListToolStripMenuItem.PerformClick()
                    Assert.Equal(0, list.Items.Count)
                    ExitMain(main)
                End Sub)
    End Sub
End Class
