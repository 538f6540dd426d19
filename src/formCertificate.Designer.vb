<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formCertificate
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formCertificate))
        Me.RadioButtonWindowsCertificateStore = New System.Windows.Forms.RadioButton()
        Me.RadioButtonPFXDigitalCertificateFile = New System.Windows.Forms.RadioButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TextBoxPFXCertificateFile = New System.Windows.Forms.TextBox()
        Me.GroupBoxAvailableCertificates = New System.Windows.Forms.GroupBox()
        Me.CheckBoxShowShowCurrentOnly = New System.Windows.Forms.CheckBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.buttonShowCertificate = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.LabelShowExpiredNote = New System.Windows.Forms.Label()
        Me.ComboBoxStoreName = New System.Windows.Forms.ComboBox()
        Me.ComboBoxStoreLocation = New System.Windows.Forms.ComboBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.ComboBoxCertificates = New System.Windows.Forms.ComboBox()
        Me.GroupBoxPFXCertificateFile = New System.Windows.Forms.GroupBox()
        Me.CheckBoxSavePassword = New System.Windows.Forms.CheckBox()
        Me.buttonShowPFXDigitalCertificate = New System.Windows.Forms.Button()
        Me.ButtonSelectPFXCertificateFile = New System.Windows.Forms.Button()
        Me.TextBoxPFXCertificatePassword = New System.Windows.Forms.TextBox()
        Me.LabelInstructions = New System.Windows.Forms.Label()
        Me.ButtonOK = New System.Windows.Forms.Button()
        Me.ButtonCancel = New System.Windows.Forms.Button()
        Me.GroupBoxCertificateInformation = New System.Windows.Forms.GroupBox()
        Me.OpenFileDialogPFXCertificateFile = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ListViewCertiticateInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.SmallImageListSigProp = New System.Windows.Forms.ImageList(Me.components)
        Me.GroupBoxAvailableCertificates.SuspendLayout()
        Me.GroupBoxPFXCertificateFile.SuspendLayout()
        Me.GroupBoxCertificateInformation.SuspendLayout()
        Me.SuspendLayout()
        '
        'RadioButtonWindowsCertificateStore
        '
        Me.RadioButtonWindowsCertificateStore.AutoSize = True
        Me.RadioButtonWindowsCertificateStore.Checked = True
        Me.RadioButtonWindowsCertificateStore.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonWindowsCertificateStore.Location = New System.Drawing.Point(12, 24)
        Me.RadioButtonWindowsCertificateStore.Name = "RadioButtonWindowsCertificateStore"
        Me.RadioButtonWindowsCertificateStore.Size = New System.Drawing.Size(172, 17)
        Me.RadioButtonWindowsCertificateStore.TabIndex = 3
        Me.RadioButtonWindowsCertificateStore.TabStop = True
        Me.RadioButtonWindowsCertificateStore.Text = "Windows Certificate Store"
        Me.RadioButtonWindowsCertificateStore.UseVisualStyleBackColor = True
        '
        'RadioButtonPFXDigitalCertificateFile
        '
        Me.RadioButtonPFXDigitalCertificateFile.AutoSize = True
        Me.RadioButtonPFXDigitalCertificateFile.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.RadioButtonPFXDigitalCertificateFile.Location = New System.Drawing.Point(12, 169)
        Me.RadioButtonPFXDigitalCertificateFile.Name = "RadioButtonPFXDigitalCertificateFile"
        Me.RadioButtonPFXDigitalCertificateFile.Size = New System.Drawing.Size(174, 17)
        Me.RadioButtonPFXDigitalCertificateFile.TabIndex = 3
        Me.RadioButtonPFXDigitalCertificateFile.Text = "PFX Digital Certificate File"
        Me.RadioButtonPFXDigitalCertificateFile.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(25, 52)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(56, 13)
        Me.Label1.TabIndex = 2
        Me.Label1.Text = "Password:"
        '
        'TextBoxPFXCertificateFile
        '
        Me.TextBoxPFXCertificateFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPFXCertificateFile.BackColor = System.Drawing.SystemColors.Window
        Me.TextBoxPFXCertificateFile.Location = New System.Drawing.Point(82, 22)
        Me.TextBoxPFXCertificateFile.Name = "TextBoxPFXCertificateFile"
        Me.TextBoxPFXCertificateFile.ReadOnly = True
        Me.TextBoxPFXCertificateFile.Size = New System.Drawing.Size(293, 20)
        Me.TextBoxPFXCertificateFile.TabIndex = 0
        Me.TextBoxPFXCertificateFile.TabStop = False
        '
        'GroupBoxAvailableCertificates
        '
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.CheckBoxShowShowCurrentOnly)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.Label4)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.buttonShowCertificate)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.Label5)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.LabelShowExpiredNote)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.ComboBoxStoreName)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.ComboBoxStoreLocation)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.Label6)
        Me.GroupBoxAvailableCertificates.Controls.Add(Me.ComboBoxCertificates)
        Me.GroupBoxAvailableCertificates.Location = New System.Drawing.Point(5, 40)
        Me.GroupBoxAvailableCertificates.Name = "GroupBoxAvailableCertificates"
        Me.GroupBoxAvailableCertificates.Size = New System.Drawing.Size(381, 116)
        Me.GroupBoxAvailableCertificates.TabIndex = 4
        Me.GroupBoxAvailableCertificates.TabStop = False
        '
        'CheckBoxShowShowCurrentOnly
        '
        Me.CheckBoxShowShowCurrentOnly.AutoSize = True
        Me.CheckBoxShowShowCurrentOnly.Checked = True
        Me.CheckBoxShowShowCurrentOnly.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBoxShowShowCurrentOnly.Location = New System.Drawing.Point(257, 45)
        Me.CheckBoxShowShowCurrentOnly.Name = "CheckBoxShowShowCurrentOnly"
        Me.CheckBoxShowShowCurrentOnly.Size = New System.Drawing.Size(87, 17)
        Me.CheckBoxShowShowCurrentOnly.TabIndex = 8
        Me.CheckBoxShowShowCurrentOnly.Text = "Current Only "
        Me.ToolTip1.SetToolTip(Me.CheckBoxShowShowCurrentOnly, "Shows only certificates with currently valid date intervals.")
        Me.CheckBoxShowShowCurrentOnly.UseVisualStyleBackColor = True
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(19, 73)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(62, 13)
        Me.Label4.TabIndex = 13
        Me.Label4.Text = "Certificates:"
        '
        'buttonShowCertificate
        '
        Me.buttonShowCertificate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonShowCertificate.Location = New System.Drawing.Point(331, 68)
        Me.buttonShowCertificate.Name = "buttonShowCertificate"
        Me.buttonShowCertificate.Size = New System.Drawing.Size(44, 23)
        Me.buttonShowCertificate.TabIndex = 7
        Me.buttonShowCertificate.Text = "Show"
        Me.buttonShowCertificate.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(15, 46)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(66, 13)
        Me.Label5.TabIndex = 14
        Me.Label5.Text = "Store Name:"
        '
        'LabelShowExpiredNote
        '
        Me.LabelShowExpiredNote.AutoSize = True
        Me.LabelShowExpiredNote.Location = New System.Drawing.Point(2, 97)
        Me.LabelShowExpiredNote.Name = "LabelShowExpiredNote"
        Me.LabelShowExpiredNote.Size = New System.Drawing.Size(346, 13)
        Me.LabelShowExpiredNote.TabIndex = 1
        Me.LabelShowExpiredNote.Text = "Note:Certificates with invalid date ranges should not be used for signing."
        '
        'ComboBoxStoreName
        '
        Me.ComboBoxStoreName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStoreName.FormattingEnabled = True
        Me.ComboBoxStoreName.Location = New System.Drawing.Point(82, 42)
        Me.ComboBoxStoreName.Name = "ComboBoxStoreName"
        Me.ComboBoxStoreName.Size = New System.Drawing.Size(169, 21)
        Me.ComboBoxStoreName.TabIndex = 5
        '
        'ComboBoxStoreLocation
        '
        Me.ComboBoxStoreLocation.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxStoreLocation.FormattingEnabled = True
        Me.ComboBoxStoreLocation.Location = New System.Drawing.Point(82, 15)
        Me.ComboBoxStoreLocation.Name = "ComboBoxStoreLocation"
        Me.ComboBoxStoreLocation.Size = New System.Drawing.Size(169, 21)
        Me.ComboBoxStoreLocation.TabIndex = 4
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(2, 19)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(79, 13)
        Me.Label6.TabIndex = 15
        Me.Label6.Text = "Store Location:"
        '
        'ComboBoxCertificates
        '
        Me.ComboBoxCertificates.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBoxCertificates.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBoxCertificates.FormattingEnabled = True
        Me.ComboBoxCertificates.Location = New System.Drawing.Point(82, 69)
        Me.ComboBoxCertificates.Name = "ComboBoxCertificates"
        Me.ComboBoxCertificates.Size = New System.Drawing.Size(243, 21)
        Me.ComboBoxCertificates.TabIndex = 6
        '
        'GroupBoxPFXCertificateFile
        '
        Me.GroupBoxPFXCertificateFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxPFXCertificateFile.Controls.Add(Me.CheckBoxSavePassword)
        Me.GroupBoxPFXCertificateFile.Controls.Add(Me.buttonShowPFXDigitalCertificate)
        Me.GroupBoxPFXCertificateFile.Controls.Add(Me.ButtonSelectPFXCertificateFile)
        Me.GroupBoxPFXCertificateFile.Controls.Add(Me.TextBoxPFXCertificatePassword)
        Me.GroupBoxPFXCertificateFile.Controls.Add(Me.TextBoxPFXCertificateFile)
        Me.GroupBoxPFXCertificateFile.Controls.Add(Me.Label1)
        Me.GroupBoxPFXCertificateFile.Enabled = False
        Me.GroupBoxPFXCertificateFile.Location = New System.Drawing.Point(5, 187)
        Me.GroupBoxPFXCertificateFile.Name = "GroupBoxPFXCertificateFile"
        Me.GroupBoxPFXCertificateFile.Size = New System.Drawing.Size(381, 78)
        Me.GroupBoxPFXCertificateFile.TabIndex = 0
        Me.GroupBoxPFXCertificateFile.TabStop = False
        '
        'CheckBoxSavePassword
        '
        Me.CheckBoxSavePassword.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBoxSavePassword.AutoSize = True
        Me.CheckBoxSavePassword.Location = New System.Drawing.Point(266, 51)
        Me.CheckBoxSavePassword.Name = "CheckBoxSavePassword"
        Me.CheckBoxSavePassword.Size = New System.Drawing.Size(51, 17)
        Me.CheckBoxSavePassword.TabIndex = 11
        Me.CheckBoxSavePassword.Text = "Save"
        Me.ToolTip1.SetToolTip(Me.CheckBoxSavePassword, "Save encrypted password string to user registry data.")
        Me.CheckBoxSavePassword.UseVisualStyleBackColor = True
        '
        'buttonShowPFXDigitalCertificate
        '
        Me.buttonShowPFXDigitalCertificate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.buttonShowPFXDigitalCertificate.Location = New System.Drawing.Point(331, 47)
        Me.buttonShowPFXDigitalCertificate.Name = "buttonShowPFXDigitalCertificate"
        Me.buttonShowPFXDigitalCertificate.Size = New System.Drawing.Size(44, 23)
        Me.buttonShowPFXDigitalCertificate.TabIndex = 12
        Me.buttonShowPFXDigitalCertificate.Text = "Show"
        Me.buttonShowPFXDigitalCertificate.UseVisualStyleBackColor = True
        '
        'ButtonSelectPFXCertificateFile
        '
        Me.ButtonSelectPFXCertificateFile.Location = New System.Drawing.Point(11, 21)
        Me.ButtonSelectPFXCertificateFile.Name = "ButtonSelectPFXCertificateFile"
        Me.ButtonSelectPFXCertificateFile.Size = New System.Drawing.Size(70, 23)
        Me.ButtonSelectPFXCertificateFile.TabIndex = 9
        Me.ButtonSelectPFXCertificateFile.Text = "Select"
        Me.ButtonSelectPFXCertificateFile.UseVisualStyleBackColor = True
        '
        'TextBoxPFXCertificatePassword
        '
        Me.TextBoxPFXCertificatePassword.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBoxPFXCertificatePassword.Location = New System.Drawing.Point(82, 48)
        Me.TextBoxPFXCertificatePassword.Name = "TextBoxPFXCertificatePassword"
        Me.TextBoxPFXCertificatePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.TextBoxPFXCertificatePassword.Size = New System.Drawing.Size(178, 20)
        Me.TextBoxPFXCertificatePassword.TabIndex = 10
        '
        'LabelInstructions
        '
        Me.LabelInstructions.AutoSize = True
        Me.LabelInstructions.Location = New System.Drawing.Point(6, 5)
        Me.LabelInstructions.Name = "LabelInstructions"
        Me.LabelInstructions.Size = New System.Drawing.Size(251, 13)
        Me.LabelInstructions.TabIndex = 1
        Me.LabelInstructions.Text = "Select the digital certificate used for digital signature"
        '
        'ButtonOK
        '
        Me.ButtonOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonOK.Enabled = False
        Me.ButtonOK.Location = New System.Drawing.Point(222, 442)
        Me.ButtonOK.Name = "ButtonOK"
        Me.ButtonOK.Size = New System.Drawing.Size(75, 23)
        Me.ButtonOK.TabIndex = 0
        Me.ButtonOK.Text = "OK"
        Me.ButtonOK.UseVisualStyleBackColor = True
        '
        'ButtonCancel
        '
        Me.ButtonCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ButtonCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.ButtonCancel.Location = New System.Drawing.Point(303, 442)
        Me.ButtonCancel.Name = "ButtonCancel"
        Me.ButtonCancel.Size = New System.Drawing.Size(75, 23)
        Me.ButtonCancel.TabIndex = 1
        Me.ButtonCancel.Text = "Cancel"
        Me.ButtonCancel.UseVisualStyleBackColor = True
        '
        'GroupBoxCertificateInformation
        '
        Me.GroupBoxCertificateInformation.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBoxCertificateInformation.Controls.Add(Me.ListViewCertiticateInfo)
        Me.GroupBoxCertificateInformation.Location = New System.Drawing.Point(5, 276)
        Me.GroupBoxCertificateInformation.Name = "GroupBoxCertificateInformation"
        Me.GroupBoxCertificateInformation.Size = New System.Drawing.Size(381, 162)
        Me.GroupBoxCertificateInformation.TabIndex = 10
        Me.GroupBoxCertificateInformation.TabStop = False
        Me.GroupBoxCertificateInformation.Text = "Certficate Information"
        '
        'OpenFileDialogPFXCertificateFile
        '
        Me.OpenFileDialogPFXCertificateFile.Filter = "PFX Certificate [*.pfx]|*.pfx|All Files|*.*"
        Me.OpenFileDialogPFXCertificateFile.Title = "Select PFX Digital Certificate File"
        '
        'ListViewCertiticateInfo
        '
        Me.ListViewCertiticateInfo.AutoArrange = False
        Me.ListViewCertiticateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewCertiticateInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewCertiticateInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewCertiticateInfo.FullRowSelect = True
        Me.ListViewCertiticateInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewCertiticateInfo.Location = New System.Drawing.Point(3, 16)
        Me.ListViewCertiticateInfo.MultiSelect = False
        Me.ListViewCertiticateInfo.Name = "ListViewCertiticateInfo"
        Me.ListViewCertiticateInfo.Size = New System.Drawing.Size(375, 143)
        Me.ListViewCertiticateInfo.SmallImageList = Me.SmallImageListSigProp
        Me.ListViewCertiticateInfo.TabIndex = 12
        Me.ListViewCertiticateInfo.UseCompatibleStateImageBehavior = False
        Me.ListViewCertiticateInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 130
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 300
        '
        'SmallImageListSigProp
        '
        Me.SmallImageListSigProp.ImageStream = CType(resources.GetObject("SmallImageListSigProp.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.SmallImageListSigProp.TransparentColor = System.Drawing.Color.Transparent
        Me.SmallImageListSigProp.Images.SetKeyName(0, "IssuerName.png")
        Me.SmallImageListSigProp.Images.SetKeyName(1, "Subject.png")
        Me.SmallImageListSigProp.Images.SetKeyName(2, "Signature.png")
        Me.SmallImageListSigProp.Images.SetKeyName(3, "Valid.png")
        Me.SmallImageListSigProp.Images.SetKeyName(4, "Invalid.png")
        Me.SmallImageListSigProp.Images.SetKeyName(5, "DateTime.png")
        Me.SmallImageListSigProp.Images.SetKeyName(6, "SignedBy.png")
        Me.SmallImageListSigProp.Images.SetKeyName(7, "Unknown.png")
        '
        'formCertificate
        '
        Me.AcceptButton = Me.ButtonOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.ButtonCancel
        Me.ClientSize = New System.Drawing.Size(391, 469)
        Me.Controls.Add(Me.GroupBoxCertificateInformation)
        Me.Controls.Add(Me.ButtonCancel)
        Me.Controls.Add(Me.ButtonOK)
        Me.Controls.Add(Me.LabelInstructions)
        Me.Controls.Add(Me.GroupBoxPFXCertificateFile)
        Me.Controls.Add(Me.GroupBoxAvailableCertificates)
        Me.Controls.Add(Me.RadioButtonPFXDigitalCertificateFile)
        Me.Controls.Add(Me.RadioButtonWindowsCertificateStore)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(407, 508)
        Me.Name = "formCertificate"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Digital Certificates"
        Me.GroupBoxAvailableCertificates.ResumeLayout(False)
        Me.GroupBoxAvailableCertificates.PerformLayout()
        Me.GroupBoxPFXCertificateFile.ResumeLayout(False)
        Me.GroupBoxPFXCertificateFile.PerformLayout()
        Me.GroupBoxCertificateInformation.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents RadioButtonWindowsCertificateStore As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonPFXDigitalCertificateFile As System.Windows.Forms.RadioButton
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TextBoxPFXCertificateFile As System.Windows.Forms.TextBox
    Friend WithEvents GroupBoxAvailableCertificates As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxPFXCertificateFile As System.Windows.Forms.GroupBox
    Friend WithEvents ButtonSelectPFXCertificateFile As System.Windows.Forms.Button
    Friend WithEvents TextBoxPFXCertificatePassword As System.Windows.Forms.TextBox
    Friend WithEvents LabelInstructions As System.Windows.Forms.Label
    Friend WithEvents ComboBoxCertificates As System.Windows.Forms.ComboBox
    Friend WithEvents buttonShowCertificate As System.Windows.Forms.Button
    Friend WithEvents ComboBoxStoreName As System.Windows.Forms.ComboBox
    Friend WithEvents buttonShowPFXDigitalCertificate As System.Windows.Forms.Button
    Friend WithEvents ButtonOK As System.Windows.Forms.Button
    Friend WithEvents ButtonCancel As System.Windows.Forms.Button
    Friend WithEvents GroupBoxCertificateInformation As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFileDialogPFXCertificateFile As System.Windows.Forms.OpenFileDialog
    Friend WithEvents CheckBoxSavePassword As System.Windows.Forms.CheckBox
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ComboBoxStoreLocation As System.Windows.Forms.ComboBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents LabelShowExpiredNote As System.Windows.Forms.Label
    Friend WithEvents CheckBoxShowShowCurrentOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ListViewCertiticateInfo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents SmallImageListSigProp As System.Windows.Forms.ImageList
End Class
