''' <summary>
''' Starts the program with saved settings and the log cleared. It checks that the log records the
''' start, that the certificate list shows only the Not Available row, and that signing stays
''' disabled.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub StartWithoutCertificateLogsAndShowsNotAvailable()
        RunOnUi(Sub()
                    ResetProgram()
                    Dim main As formMain = StartMain()
                    Assert.Contains("Started at", File.ReadAllText(modMain.LogFileName))
                    Assert.Equal({"Certificate Data=Not Available"}, Rows(main.ListViewCertiticateInfo))
                    Assert.False(main.ButtonSignXML.Enabled)
                    ExitMain(main)
                End Sub)
    End Sub
End Class
