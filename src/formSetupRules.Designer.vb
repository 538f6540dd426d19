<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formSetupRules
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
        Me.components = New System.ComponentModel.Container()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.DataGridViewRules = New System.Windows.Forms.DataGridView()
        Me.ColumnIdentifier = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColumnRule = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ContextMenuStripRules = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RestoreSavedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.Label1 = New System.Windows.Forms.Label()
        CType(Me.DataGridViewRules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripRules.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonCancel
        '
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(559, 333)
        Me.ButtonCancel.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(100, 28)
        Me.ButtonCancel.TabIndex = 3
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'ButtonOK
        '
        Me.ButtonOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.ButtonOK.Location = New System.Drawing.Point(451, 333)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 28)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'DataGridViewRules
        '
        Me.DataGridViewRules.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridViewRules.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ColumnIdentifier, Me.ColumnRule})
        Me.DataGridViewRules.ContextMenuStrip = Me.ContextMenuStripRules
        Me.DataGridViewRules.Dock = System.Windows.Forms.DockStyle.Top
        Me.DataGridViewRules.Location = New System.Drawing.Point(0, 0)
        Me.DataGridViewRules.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.DataGridViewRules.Name = "DataGridViewRules"
        Me.DataGridViewRules.Size = New System.Drawing.Size(667, 326)
        Me.DataGridViewRules.TabIndex = 4
        Me.ToolTip1.SetToolTip(Me.DataGridViewRules, "Right-Click for restore options.")
        '
        'ColumnIdentifier
        '
        Me.ColumnIdentifier.HeaderText = "Identifier"
        Me.ColumnIdentifier.Name = "ColumnIdentifier"
        Me.ColumnIdentifier.Width = 175
        '
        'ColumnRule
        '
        Me.ColumnRule.HeaderText = "Rule"
        Me.ColumnRule.Name = "ColumnRule"
        Me.ColumnRule.Width = 280
        '
        'ContextMenuStripRules
        '
        Me.ContextMenuStripRules.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreSavedToolStripMenuItem, Me.RestoreDefaultToolStripMenuItem})
        Me.ContextMenuStripRules.Name = "ContextMenuStripRules"
        Me.ContextMenuStripRules.Size = New System.Drawing.Size(182, 52)
        '
        'RestoreSavedToolStripMenuItem
        '
        Me.RestoreSavedToolStripMenuItem.Name = "RestoreSavedToolStripMenuItem"
        Me.RestoreSavedToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.RestoreSavedToolStripMenuItem.Text = "Restore &Saved"
        Me.RestoreSavedToolStripMenuItem.ToolTipText = "Restore rules as saved from the previous session."
        '
        'RestoreDefaultToolStripMenuItem
        '
        Me.RestoreDefaultToolStripMenuItem.Name = "RestoreDefaultToolStripMenuItem"
        Me.RestoreDefaultToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.RestoreDefaultToolStripMenuItem.Text = "Restore &Default"
        Me.RestoreDefaultToolStripMenuItem.ToolTipText = "Restore default rules read from the application XML configuration file."
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 339)
        Me.Label1.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(265, 17)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Note: Right-Click for rule restore options."
        '
        'formSetupRules
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(667, 367)
        Me.ControlBox = False
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DataGridViewRules)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximumSize = New System.Drawing.Size(685, 414)
        Me.MinimumSize = New System.Drawing.Size(685, 414)
        Me.Name = "formSetupRules"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Setup Rules"
        CType(Me.DataGridViewRules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripRules.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents DataGridViewRules As System.Windows.Forms.DataGridView
    Friend WithEvents ColumnIdentifier As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColumnRule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStripRules As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestoreSavedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Label1 As System.Windows.Forms.Label
End Class
