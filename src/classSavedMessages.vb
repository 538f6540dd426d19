Imports System.Reflection

''' <summary>
''' Log lines held back while a worker runs, because the worker may not touch the Log list.
''' </summary>
Public Class classSavedMessages
    Public Property Messages As New List(Of String)

    ''' <summary>
    ''' Adds the held lines to the Log list. The log file already has them.
    ''' </summary>
    Public Sub Write()
        Try
            For Each message As String In Messages
                frmMain.ListViewLog.Items.Add(message)
            Next
            Messages.Clear()
        Catch ex As Exception
            WriteLog("Exception in: " + MethodBase.GetCurrentMethod.Name + " Reason: " + ex.Message)
        End Try
    End Sub
End Class
