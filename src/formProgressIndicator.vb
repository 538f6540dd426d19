''' <summary>
''' Shows a dialog centred over the form passed in; its cancel button sets the shared
''' ProcessingCanceled flag, asks a busy bgWorker to cancel, then hides itself and reports the
''' pending cancellation on the main status bar.
''' </summary>
Public Class formProgressIndicator
    Private x As Integer
    Private y As Integer
    Public Sub New(ByVal frm As Form)
        InitializeComponent()

        Me.x = frm.Location.X + frm.Width / 2
        Me.y = frm.Location.Y + frm.Height / 2
    End Sub

    Private Sub formProgressIndicator_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The constructor stored the owner's centre, so subtracting half this form's size centres
        ' it: an owner at X 100 and width 400 gives 300, and a width of 200 places this form at
        ' 200.
        Me.x = Me.x - (Width) / 2
        Me.y = Me.y - (Height) / 2
        Me.Location = New Point(x, y)
    End Sub

    Private Sub ButtonProcessCancel_Click(sender As Object, e As EventArgs) Handles ButtonProcessCancel.Click
        ProcessingCanceled = True
        Try
            If Not bgWorker Is Nothing Then
                If bgWorker.IsBusy Then
                    bgWorker.CancelAsync()
                End If
            End If
        Catch ex As Exception
        End Try
        Me.Visible = False
        frmMain.ToolStripStatusLabel1.Text = "Canceling process, one moment ..."
    End Sub
End Class
