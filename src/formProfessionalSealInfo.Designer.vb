<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formProfessionalSealInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formProfessionalSealInfo))
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ComboBoxProfessionalsRules = New System.Windows.Forms.ComboBox()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ButtonSetupRules = New System.Windows.Forms.Button()
        Me.TextBoxProfessionalRuleText = New System.Windows.Forms.TextBox()
        Me.TextBoxSignatorCommonName = New System.Windows.Forms.TextBox()
        Me.GroupBoxSignatorCommonName = New System.Windows.Forms.GroupBox()
        Me.GroupBoxQualifyingStatement = New System.Windows.Forms.GroupBox()
        Me.TextBoxQualifyingStatement = New System.Windows.Forms.TextBox()
        Me.ContextMenuStripQualifyingStatement = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.RestoreSavedToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestoreDefaultToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CheckBoxExcludeProfessionalSealInformation = New System.Windows.Forms.CheckBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxSignatorCommonName.SuspendLayout()
        Me.GroupBoxQualifyingStatement.SuspendLayout()
        Me.ContextMenuStripQualifyingStatement.SuspendLayout()
        Me.SuspendLayout()
        '
        'ButtonOK
        '
        Me.ButtonOK.Location = New System.Drawing.Point(404, 522)
        Me.ButtonOK.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(100, 28)
        Me.ButtonOK.TabIndex = 2
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ComboBoxProfessionalsRules
        '
        Me.ComboBoxProfessionalsRules.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxProfessionalsRules.FormattingEnabled = True
        Me.ComboBoxProfessionalsRules.Location = New System.Drawing.Point(8, 26)
        Me.ComboBoxProfessionalsRules.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ComboBoxProfessionalsRules.Name = "ComboBoxProfessionalsRules"
        Me.ComboBoxProfessionalsRules.Size = New System.Drawing.Size(245, 24)
        Me.ComboBoxProfessionalsRules.TabIndex = 5
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.ButtonSetupRules)
        Me.GroupBox1.Controls.Add(Me.TextBoxProfessionalRuleText)
        Me.GroupBox1.Controls.Add(Me.ComboBoxProfessionalsRules)
        Me.GroupBox1.Location = New System.Drawing.Point(9, 130)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(507, 102)
        Me.GroupBox1.TabIndex = 6
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Professional Rule"
        '
        'ButtonSetupRules
        '
        Me.ButtonSetupRules.Location = New System.Drawing.Point(395, 23)
        Me.ButtonSetupRules.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonSetupRules.Name = "ButtonSetupRules"
        Me.ButtonSetupRules.Size = New System.Drawing.Size(100, 28)
        Me.ButtonSetupRules.TabIndex = 7
        Me.ButtonSetupRules.Text = "Setup Rules"
        Me.ToolTip1.SetToolTip(Me.ButtonSetupRules, "Add, edit, remove or reset default rules for rule list.")
        Me.ButtonSetupRules.UseVisualStyleBackColor = True
        '
        'TextBoxProfessionalRuleText
        '
        Me.TextBoxProfessionalRuleText.Location = New System.Drawing.Point(8, 64)
        Me.TextBoxProfessionalRuleText.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxProfessionalRuleText.Name = "TextBoxProfessionalRuleText"
        Me.TextBoxProfessionalRuleText.Size = New System.Drawing.Size(485, 22)
        Me.TextBoxProfessionalRuleText.TabIndex = 6
        '
        'TextBoxSignatorCommonName
        '
        Me.TextBoxSignatorCommonName.Location = New System.Drawing.Point(8, 36)
        Me.TextBoxSignatorCommonName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxSignatorCommonName.Name = "TextBoxSignatorCommonName"
        Me.TextBoxSignatorCommonName.Size = New System.Drawing.Size(485, 22)
        Me.TextBoxSignatorCommonName.TabIndex = 7
        '
        'GroupBoxSignatorCommonName
        '
        Me.GroupBoxSignatorCommonName.Controls.Add(Me.TextBoxSignatorCommonName)
        Me.GroupBoxSignatorCommonName.Location = New System.Drawing.Point(9, 47)
        Me.GroupBoxSignatorCommonName.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxSignatorCommonName.Name = "GroupBoxSignatorCommonName"
        Me.GroupBoxSignatorCommonName.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxSignatorCommonName.Size = New System.Drawing.Size(507, 76)
        Me.GroupBoxSignatorCommonName.TabIndex = 8
        Me.GroupBoxSignatorCommonName.TabStop = False
        Me.GroupBoxSignatorCommonName.Text = "Signatory Common Name"
        '
        'GroupBoxQualifyingStatement
        '
        Me.GroupBoxQualifyingStatement.Controls.Add(Me.TextBoxQualifyingStatement)
        Me.GroupBoxQualifyingStatement.Location = New System.Drawing.Point(9, 240)
        Me.GroupBoxQualifyingStatement.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxQualifyingStatement.Name = "GroupBoxQualifyingStatement"
        Me.GroupBoxQualifyingStatement.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxQualifyingStatement.Size = New System.Drawing.Size(507, 273)
        Me.GroupBoxQualifyingStatement.TabIndex = 8
        Me.GroupBoxQualifyingStatement.TabStop = False
        Me.GroupBoxQualifyingStatement.Text = "Qualifying Statement"
        '
        'TextBoxQualifyingStatement
        '
        Me.TextBoxQualifyingStatement.ContextMenuStrip = Me.ContextMenuStripQualifyingStatement
        Me.TextBoxQualifyingStatement.Location = New System.Drawing.Point(7, 23)
        Me.TextBoxQualifyingStatement.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TextBoxQualifyingStatement.Multiline = True
        Me.TextBoxQualifyingStatement.Name = "TextBoxQualifyingStatement"
        Me.TextBoxQualifyingStatement.Size = New System.Drawing.Size(485, 238)
        Me.TextBoxQualifyingStatement.TabIndex = 7
        Me.ToolTip1.SetToolTip(Me.TextBoxQualifyingStatement, "Right-Click for options.")
        '
        'ContextMenuStripQualifyingStatement
        '
        Me.ContextMenuStripQualifyingStatement.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.RestoreSavedToolStripMenuItem, Me.RestoreDefaultToolStripMenuItem})
        Me.ContextMenuStripQualifyingStatement.Name = "ContextMenuStripQualifyingStatement"
        Me.ContextMenuStripQualifyingStatement.Size = New System.Drawing.Size(182, 52)
        '
        'RestoreSavedToolStripMenuItem
        '
        Me.RestoreSavedToolStripMenuItem.Name = "RestoreSavedToolStripMenuItem"
        Me.RestoreSavedToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.RestoreSavedToolStripMenuItem.Text = "Restore &Saved"
        Me.RestoreSavedToolStripMenuItem.ToolTipText = "Restore the text saved from the previous session."
        '
        'RestoreDefaultToolStripMenuItem
        '
        Me.RestoreDefaultToolStripMenuItem.Name = "RestoreDefaultToolStripMenuItem"
        Me.RestoreDefaultToolStripMenuItem.Size = New System.Drawing.Size(181, 24)
        Me.RestoreDefaultToolStripMenuItem.Text = "Restore &Default"
        Me.RestoreDefaultToolStripMenuItem.ToolTipText = "Restore the default text read from the application XML configuration file."
        '
        'CheckBoxExcludeProfessionalSealInformation
        '
        Me.CheckBoxExcludeProfessionalSealInformation.AutoSize = True
        Me.CheckBoxExcludeProfessionalSealInformation.Location = New System.Drawing.Point(9, 14)
        Me.CheckBoxExcludeProfessionalSealInformation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.CheckBoxExcludeProfessionalSealInformation.Name = "CheckBoxExcludeProfessionalSealInformation"
        Me.CheckBoxExcludeProfessionalSealInformation.Size = New System.Drawing.Size(271, 21)
        Me.CheckBoxExcludeProfessionalSealInformation.TabIndex = 9
        Me.CheckBoxExcludeProfessionalSealInformation.Text = "Exclude Professional Seal Information "
        Me.ToolTip1.SetToolTip(Me.CheckBoxExcludeProfessionalSealInformation, "Do not include this extra information when signing XML files.")
        Me.CheckBoxExcludeProfessionalSealInformation.UseVisualStyleBackColor = True
        '
        'formProfessionalSealInfo
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(519, 559)
        Me.ControlBox = False
        Me.Controls.Add(Me.CheckBoxExcludeProfessionalSealInformation)
        Me.Controls.Add(Me.GroupBoxQualifyingStatement)
        Me.Controls.Add(Me.GroupBoxSignatorCommonName)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.ButtonOK)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(537, 606)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(537, 606)
        Me.Name = "formProfessionalSealInfo"
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Hide
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Professional Seal Information"
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBoxSignatorCommonName.ResumeLayout(False)
        Me.GroupBoxSignatorCommonName.PerformLayout()
        Me.GroupBoxQualifyingStatement.ResumeLayout(False)
        Me.GroupBoxQualifyingStatement.PerformLayout()
        Me.ContextMenuStripQualifyingStatement.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ComboBoxProfessionalsRules As System.Windows.Forms.ComboBox
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxSignatorCommonName As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxSignatorCommonName As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxQualifyingStatement As System.Windows.Forms.GroupBox
    Friend WithEvents TextBoxQualifyingStatement As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxProfessionalRuleText As System.Windows.Forms.TextBox
    Friend WithEvents ButtonSetupRules As System.Windows.Forms.Button
    Friend WithEvents CheckBoxExcludeProfessionalSealInformation As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ContextMenuStripQualifyingStatement As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents RestoreSavedToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RestoreDefaultToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
