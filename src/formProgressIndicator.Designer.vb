<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formProgressIndicator
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formProgressIndicator))
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ButtonProcessCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ProgressBar1.Location = New System.Drawing.Point(0, 0)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(507, 27)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 0
        '
        'ButtonProcessCancel
        '
        Me.ButtonProcessCancel.Dock = System.Windows.Forms.DockStyle.Right
        Me.ButtonProcessCancel.Location = New System.Drawing.Point(507, 0)
        Me.ButtonProcessCancel.Name = "ButtonProcessCancel"
        Me.ButtonProcessCancel.Size = New System.Drawing.Size(75, 27)
        Me.ButtonProcessCancel.TabIndex = 1
        Me.ButtonProcessCancel.Text = "Cancel"
        Me.ButtonProcessCancel.UseVisualStyleBackColor = True
        '
        'formProgressIndicator
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 27)
        Me.ControlBox = False
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.ButtonProcessCancel)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximumSize = New System.Drawing.Size(598, 66)
        Me.MinimumSize = New System.Drawing.Size(598, 66)
        Me.Name = "formProgressIndicator"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Processing ..."
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ProgressBar1 As ProgressBar
    Friend WithEvents ButtonProcessCancel As Button
End Class
