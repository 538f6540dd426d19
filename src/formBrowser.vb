Imports System.IO
Imports System.Reflection

''' <summary>
''' Shows the program's readme, README.md beside the executable, read-only.
''' </summary>
Public Class formBrowser

    Private Sub formBrowser_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' The path is built from the assembly's folder, not the current directory, so the
            ' readme is found wherever the program started.
            Dim readme As String = Path.Combine(Path.GetDirectoryName(GetType(formBrowser).Assembly.Location), "README.md")
            Me.TextBoxReadme.Text = File.ReadAllText(readme)
        Catch ex As Exception
            ' A missing or unreadable file leaves this notice and a log line instead of an error.
            Me.TextBoxReadme.Text = "Readme is not available."
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message)
        End Try
    End Sub
End Class
