<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class formMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(formMain))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputOptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDefaultsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SetDefaultSuffixToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripTextBoxSuffix = New System.Windows.Forms.ToolStripTextBox()
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator()
        Me.ProfessionalInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CustomizeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OptionsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItemShowCertificate = New System.Windows.Forms.ToolStripMenuItem()
        Me.EditToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UndoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.RedoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.CutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.CopyToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PasteToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator()
        Me.SelectAllToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ReadmeToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ContentsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.IndexToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SearchToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileDialogSelectXMLFilestoSign = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonSignXML = New System.Windows.Forms.Button()
        Me.ButtonVerifyXML = New System.Windows.Forms.Button()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.SmallImageListSigProp = New System.Windows.Forms.ImageList(Me.components)
        Me.ListViewSignatureProperties = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStripResults = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ShowCertificateToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ShowQualifyingStatementToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.OpenFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.InputFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OutputFileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFolderToolStripMenuItemSame = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenFileToolStripMenuItemSame = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ClearListToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.ListViewResults = New System.Windows.Forms.ListView()
        Me.ColumnHeaderName = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderIssuer = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderSubject = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderPath = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderSignedby = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderTimestamp = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderProfessionalRule = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderQualifyingStatement = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeaderStatus = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.OpenFileDialogSelectXMLFiletoVerify = New System.Windows.Forms.OpenFileDialog()
        Me.ButtonChooseCertificate = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListViewCertiticateInfo = New System.Windows.Forms.ListView()
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBoxSignatureInformation = New System.Windows.Forms.GroupBox()
        Me.LabelSignatureInformation = New System.Windows.Forms.Label()
        Me.TabControlMain = New System.Windows.Forms.TabControl()
        Me.TabPageSignXMLFiles = New System.Windows.Forms.TabPage()
        Me.ButtonShowCertificationSelect = New System.Windows.Forms.Button()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.TabPageVerifySignatureData = New System.Windows.Forms.TabPage()
        Me.ButtonShowCertificateVerify = New System.Windows.Forms.Button()
        Me.TabPageResults = New System.Windows.Forms.TabPage()
        Me.TabPageLog = New System.Windows.Forms.TabPage()
        Me.ListViewLog = New System.Windows.Forms.ListView()
        Me.ColumnHeaderStatusMessages = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.FolderBrowserDialogOutput = New System.Windows.Forms.FolderBrowserDialog()
        Me.MenuStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.ContextMenuStripResults.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBoxSignatureInformation.SuspendLayout()
        Me.TabControlMain.SuspendLayout()
        Me.TabPageSignXMLFiles.SuspendLayout()
        Me.TabPageVerifySignatureData.SuspendLayout()
        Me.TabPageResults.SuspendLayout()
        Me.TabPageLog.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.OutputOptionsToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.EditToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(531, 28)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.PrintToolStripMenuItem, Me.PrintPreviewToolStripMenuItem, Me.toolStripSeparator2, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(44, 24)
        Me.FileToolStripMenuItem.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = CType(resources.GetObject("NewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.NewToolStripMenuItem.Text = "&New"
        Me.NewToolStripMenuItem.Visible = False
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = CType(resources.GetObject("OpenToolStripMenuItem.Image"), System.Drawing.Image)
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.OpenToolStripMenuItem.Text = "&Open"
        Me.OpenToolStripMenuItem.Visible = False
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(164, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = CType(resources.GetObject("SaveToolStripMenuItem.Image"), System.Drawing.Image)
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.SaveToolStripMenuItem.Text = "&Save"
        Me.SaveToolStripMenuItem.Visible = False
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        Me.SaveAsToolStripMenuItem.Visible = False
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(164, 6)
        Me.toolStripSeparator1.Visible = False
        '
        'PrintToolStripMenuItem
        '
        Me.PrintToolStripMenuItem.Image = CType(resources.GetObject("PrintToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripMenuItem.Name = "PrintToolStripMenuItem"
        Me.PrintToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.PrintToolStripMenuItem.Text = "&Print"
        Me.PrintToolStripMenuItem.Visible = False
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = CType(resources.GetObject("PrintPreviewToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        Me.PrintPreviewToolStripMenuItem.Visible = False
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(164, 6)
        Me.toolStripSeparator2.Visible = False
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(167, 24)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'OutputOptionsToolStripMenuItem
        '
        Me.OutputOptionsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SetDefaultsToolStripMenuItem, Me.SetDefaultSuffixToolStripMenuItem, Me.ToolStripSeparator8, Me.ProfessionalInfoToolStripMenuItem})
        Me.OutputOptionsToolStripMenuItem.Name = "OutputOptionsToolStripMenuItem"
        Me.OutputOptionsToolStripMenuItem.Size = New System.Drawing.Size(73, 24)
        Me.OutputOptionsToolStripMenuItem.Text = "&Options"
        '
        'SetDefaultsToolStripMenuItem
        '
        Me.SetDefaultsToolStripMenuItem.Name = "SetDefaultsToolStripMenuItem"
        Me.SetDefaultsToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.SetDefaultsToolStripMenuItem.Text = "Output &Folder ..."
        '
        'SetDefaultSuffixToolStripMenuItem
        '
        Me.SetDefaultSuffixToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripTextBoxSuffix})
        Me.SetDefaultSuffixToolStripMenuItem.Name = "SetDefaultSuffixToolStripMenuItem"
        Me.SetDefaultSuffixToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.SetDefaultSuffixToolStripMenuItem.Text = "Output &Suffix"
        '
        'ToolStripTextBoxSuffix
        '
        Me.ToolStripTextBoxSuffix.Name = "ToolStripTextBoxSuffix"
        Me.ToolStripTextBoxSuffix.Size = New System.Drawing.Size(100, 27)
        Me.ToolStripTextBoxSuffix.Text = "_Signed"
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(185, 6)
        '
        'ProfessionalInfoToolStripMenuItem
        '
        Me.ProfessionalInfoToolStripMenuItem.Name = "ProfessionalInfoToolStripMenuItem"
        Me.ProfessionalInfoToolStripMenuItem.Size = New System.Drawing.Size(188, 24)
        Me.ProfessionalInfoToolStripMenuItem.Text = "Professional Info"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.CustomizeToolStripMenuItem, Me.OptionsToolStripMenuItem, Me.ToolStripMenuItemShowCertificate})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(57, 24)
        Me.ToolsToolStripMenuItem.Text = "&Tools"
        Me.ToolsToolStripMenuItem.Visible = False
        '
        'CustomizeToolStripMenuItem
        '
        Me.CustomizeToolStripMenuItem.Name = "CustomizeToolStripMenuItem"
        Me.CustomizeToolStripMenuItem.Size = New System.Drawing.Size(186, 24)
        Me.CustomizeToolStripMenuItem.Text = "&Customize"
        Me.CustomizeToolStripMenuItem.Visible = False
        '
        'OptionsToolStripMenuItem
        '
        Me.OptionsToolStripMenuItem.Name = "OptionsToolStripMenuItem"
        Me.OptionsToolStripMenuItem.Size = New System.Drawing.Size(186, 24)
        Me.OptionsToolStripMenuItem.Text = "&Options"
        Me.OptionsToolStripMenuItem.Visible = False
        '
        'ToolStripMenuItemShowCertificate
        '
        Me.ToolStripMenuItemShowCertificate.Name = "ToolStripMenuItemShowCertificate"
        Me.ToolStripMenuItemShowCertificate.Size = New System.Drawing.Size(186, 24)
        Me.ToolStripMenuItemShowCertificate.Text = "Show Certificate"
        Me.ToolStripMenuItemShowCertificate.ToolTipText = "Show current certificate"
        '
        'EditToolStripMenuItem
        '
        Me.EditToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.UndoToolStripMenuItem, Me.RedoToolStripMenuItem, Me.toolStripSeparator3, Me.CutToolStripMenuItem, Me.CopyToolStripMenuItem, Me.PasteToolStripMenuItem, Me.toolStripSeparator4, Me.SelectAllToolStripMenuItem})
        Me.EditToolStripMenuItem.Name = "EditToolStripMenuItem"
        Me.EditToolStripMenuItem.Size = New System.Drawing.Size(47, 24)
        Me.EditToolStripMenuItem.Text = "&Edit"
        Me.EditToolStripMenuItem.Visible = False
        '
        'UndoToolStripMenuItem
        '
        Me.UndoToolStripMenuItem.Name = "UndoToolStripMenuItem"
        Me.UndoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Z), System.Windows.Forms.Keys)
        Me.UndoToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.UndoToolStripMenuItem.Text = "&Undo"
        '
        'RedoToolStripMenuItem
        '
        Me.RedoToolStripMenuItem.Name = "RedoToolStripMenuItem"
        Me.RedoToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Y), System.Windows.Forms.Keys)
        Me.RedoToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.RedoToolStripMenuItem.Text = "&Redo"
        '
        'toolStripSeparator3
        '
        Me.toolStripSeparator3.Name = "toolStripSeparator3"
        Me.toolStripSeparator3.Size = New System.Drawing.Size(162, 6)
        '
        'CutToolStripMenuItem
        '
        Me.CutToolStripMenuItem.Image = CType(resources.GetObject("CutToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CutToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CutToolStripMenuItem.Name = "CutToolStripMenuItem"
        Me.CutToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.X), System.Windows.Forms.Keys)
        Me.CutToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.CutToolStripMenuItem.Text = "Cu&t"
        '
        'CopyToolStripMenuItem
        '
        Me.CopyToolStripMenuItem.Image = CType(resources.GetObject("CopyToolStripMenuItem.Image"), System.Drawing.Image)
        Me.CopyToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.CopyToolStripMenuItem.Name = "CopyToolStripMenuItem"
        Me.CopyToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.C), System.Windows.Forms.Keys)
        Me.CopyToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.CopyToolStripMenuItem.Text = "&Copy"
        '
        'PasteToolStripMenuItem
        '
        Me.PasteToolStripMenuItem.Image = CType(resources.GetObject("PasteToolStripMenuItem.Image"), System.Drawing.Image)
        Me.PasteToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PasteToolStripMenuItem.Name = "PasteToolStripMenuItem"
        Me.PasteToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.V), System.Windows.Forms.Keys)
        Me.PasteToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.PasteToolStripMenuItem.Text = "&Paste"
        '
        'toolStripSeparator4
        '
        Me.toolStripSeparator4.Name = "toolStripSeparator4"
        Me.toolStripSeparator4.Size = New System.Drawing.Size(162, 6)
        '
        'SelectAllToolStripMenuItem
        '
        Me.SelectAllToolStripMenuItem.Name = "SelectAllToolStripMenuItem"
        Me.SelectAllToolStripMenuItem.Size = New System.Drawing.Size(165, 24)
        Me.SelectAllToolStripMenuItem.Text = "Select &All"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ReadmeToolStripMenuItem, Me.LogToolStripMenuItem, Me.ContentsToolStripMenuItem, Me.IndexToolStripMenuItem, Me.SearchToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(53, 24)
        Me.HelpToolStripMenuItem.Text = "&Help"
        '
        'ReadmeToolStripMenuItem
        '
        Me.ReadmeToolStripMenuItem.Name = "ReadmeToolStripMenuItem"
        Me.ReadmeToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.ReadmeToolStripMenuItem.Text = "&Readme"
        '
        'LogToolStripMenuItem
        '
        Me.LogToolStripMenuItem.Name = "LogToolStripMenuItem"
        Me.LogToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.LogToolStripMenuItem.Text = "&Log File"
        '
        'ContentsToolStripMenuItem
        '
        Me.ContentsToolStripMenuItem.Name = "ContentsToolStripMenuItem"
        Me.ContentsToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.ContentsToolStripMenuItem.Text = "&Contents"
        Me.ContentsToolStripMenuItem.Visible = False
        '
        'IndexToolStripMenuItem
        '
        Me.IndexToolStripMenuItem.Name = "IndexToolStripMenuItem"
        Me.IndexToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.IndexToolStripMenuItem.Text = "&Index"
        Me.IndexToolStripMenuItem.Visible = False
        '
        'SearchToolStripMenuItem
        '
        Me.SearchToolStripMenuItem.Name = "SearchToolStripMenuItem"
        Me.SearchToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.SearchToolStripMenuItem.Text = "&Search"
        Me.SearchToolStripMenuItem.Visible = False
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(133, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(136, 24)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'OpenFileDialogSelectXMLFilestoSign
        '
        Me.OpenFileDialogSelectXMLFilestoSign.DefaultExt = "xml"
        Me.OpenFileDialogSelectXMLFilestoSign.Filter = "XML Files [*.xml]|*.xml|All Files [*.*]|*.*"
        Me.OpenFileDialogSelectXMLFilestoSign.Multiselect = True
        Me.OpenFileDialogSelectXMLFilestoSign.Title = "Select XML File(s) to Sign"
        '
        'ButtonSignXML
        '
        Me.ButtonSignXML.Enabled = False
        Me.ButtonSignXML.Location = New System.Drawing.Point(185, 7)
        Me.ButtonSignXML.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonSignXML.Name = "ButtonSignXML"
        Me.ButtonSignXML.Size = New System.Drawing.Size(149, 28)
        Me.ButtonSignXML.TabIndex = 2
        Me.ButtonSignXML.Text = "Apply Signature"
        Me.ButtonSignXML.UseVisualStyleBackColor = True
        '
        'ButtonVerifyXML
        '
        Me.ButtonVerifyXML.Location = New System.Drawing.Point(11, 7)
        Me.ButtonVerifyXML.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonVerifyXML.Name = "ButtonVerifyXML"
        Me.ButtonVerifyXML.Size = New System.Drawing.Size(149, 28)
        Me.ButtonVerifyXML.TabIndex = 4
        Me.ButtonVerifyXML.Text = "Verify Signature"
        Me.ButtonVerifyXML.UseVisualStyleBackColor = True
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel1})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 345)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Padding = New System.Windows.Forms.Padding(1, 0, 19, 0)
        Me.StatusStrip1.Size = New System.Drawing.Size(531, 25)
        Me.StatusStrip1.TabIndex = 6
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(511, 20)
        Me.ToolStripStatusLabel1.Spring = True
        Me.ToolStripStatusLabel1.Text = "Ready"
        Me.ToolStripStatusLabel1.TextAlign = System.Drawing.ContentAlignment.TopLeft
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
        Me.SmallImageListSigProp.Images.SetKeyName(8, "Legal.png")
        '
        'ListViewSignatureProperties
        '
        Me.ListViewSignatureProperties.AutoArrange = False
        Me.ListViewSignatureProperties.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewSignatureProperties.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListViewSignatureProperties.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewSignatureProperties.FullRowSelect = True
        Me.ListViewSignatureProperties.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewSignatureProperties.Location = New System.Drawing.Point(4, 42)
        Me.ListViewSignatureProperties.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListViewSignatureProperties.MultiSelect = False
        Me.ListViewSignatureProperties.Name = "ListViewSignatureProperties"
        Me.ListViewSignatureProperties.Size = New System.Drawing.Size(496, 188)
        Me.ListViewSignatureProperties.SmallImageList = Me.SmallImageListSigProp
        Me.ListViewSignatureProperties.TabIndex = 7
        Me.ListViewSignatureProperties.UseCompatibleStateImageBehavior = False
        Me.ListViewSignatureProperties.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = ""
        Me.ColumnHeader1.Width = 140
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = ""
        Me.ColumnHeader2.Width = 350
        '
        'ContextMenuStripResults
        '
        Me.ContextMenuStripResults.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ShowCertificateToolStripMenuItem, Me.ShowQualifyingStatementToolStripMenuItem, Me.ToolStripSeparator6, Me.OpenFolderToolStripMenuItem, Me.OpenFileToolStripMenuItem, Me.OpenFolderToolStripMenuItemSame, Me.OpenFileToolStripMenuItemSame, Me.ToolStripSeparator7, Me.ClearListToolStripMenuItem})
        Me.ContextMenuStripResults.Name = "ContextMenuStripResults"
        Me.ContextMenuStripResults.Size = New System.Drawing.Size(259, 184)
        '
        'ShowCertificateToolStripMenuItem
        '
        Me.ShowCertificateToolStripMenuItem.Name = "ShowCertificateToolStripMenuItem"
        Me.ShowCertificateToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.ShowCertificateToolStripMenuItem.Text = "&Show Certificate"
        '
        'ShowQualifyingStatementToolStripMenuItem
        '
        Me.ShowQualifyingStatementToolStripMenuItem.Name = "ShowQualifyingStatementToolStripMenuItem"
        Me.ShowQualifyingStatementToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.ShowQualifyingStatementToolStripMenuItem.Text = "Show Qualifying Statement"
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(255, 6)
        '
        'OpenFolderToolStripMenuItem
        '
        Me.OpenFolderToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InputFolderToolStripMenuItem, Me.OutputFolderToolStripMenuItem})
        Me.OpenFolderToolStripMenuItem.Name = "OpenFolderToolStripMenuItem"
        Me.OpenFolderToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.OpenFolderToolStripMenuItem.Text = "&Open Folder"
        '
        'InputFolderToolStripMenuItem
        '
        Me.InputFolderToolStripMenuItem.Name = "InputFolderToolStripMenuItem"
        Me.InputFolderToolStripMenuItem.Size = New System.Drawing.Size(124, 24)
        Me.InputFolderToolStripMenuItem.Text = "&Input"
        '
        'OutputFolderToolStripMenuItem
        '
        Me.OutputFolderToolStripMenuItem.Name = "OutputFolderToolStripMenuItem"
        Me.OutputFolderToolStripMenuItem.Size = New System.Drawing.Size(124, 24)
        Me.OutputFolderToolStripMenuItem.Text = "&Output"
        '
        'OpenFileToolStripMenuItem
        '
        Me.OpenFileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.InputFileToolStripMenuItem, Me.OutputFileToolStripMenuItem})
        Me.OpenFileToolStripMenuItem.Name = "OpenFileToolStripMenuItem"
        Me.OpenFileToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.OpenFileToolStripMenuItem.Text = "Open &File"
        '
        'InputFileToolStripMenuItem
        '
        Me.InputFileToolStripMenuItem.Name = "InputFileToolStripMenuItem"
        Me.InputFileToolStripMenuItem.Size = New System.Drawing.Size(124, 24)
        Me.InputFileToolStripMenuItem.Text = "&Input"
        '
        'OutputFileToolStripMenuItem
        '
        Me.OutputFileToolStripMenuItem.Name = "OutputFileToolStripMenuItem"
        Me.OutputFileToolStripMenuItem.Size = New System.Drawing.Size(124, 24)
        Me.OutputFileToolStripMenuItem.Text = "&Output"
        '
        'OpenFolderToolStripMenuItemSame
        '
        Me.OpenFolderToolStripMenuItemSame.Name = "OpenFolderToolStripMenuItemSame"
        Me.OpenFolderToolStripMenuItemSame.Size = New System.Drawing.Size(258, 24)
        Me.OpenFolderToolStripMenuItemSame.Text = "&Open Folder"
        '
        'OpenFileToolStripMenuItemSame
        '
        Me.OpenFileToolStripMenuItemSame.Name = "OpenFileToolStripMenuItemSame"
        Me.OpenFileToolStripMenuItemSame.Size = New System.Drawing.Size(258, 24)
        Me.OpenFileToolStripMenuItemSame.Text = "Open &File"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(255, 6)
        '
        'ClearListToolStripMenuItem
        '
        Me.ClearListToolStripMenuItem.Name = "ClearListToolStripMenuItem"
        Me.ClearListToolStripMenuItem.Size = New System.Drawing.Size(258, 24)
        Me.ClearListToolStripMenuItem.Text = "&Clear List"
        '
        'ListViewResults
        '
        Me.ListViewResults.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderName, Me.ColumnHeaderIssuer, Me.ColumnHeaderSubject, Me.ColumnHeaderPath, Me.ColumnHeaderSignedby, Me.ColumnHeaderTimestamp, Me.ColumnHeaderProfessionalRule, Me.ColumnHeaderQualifyingStatement, Me.ColumnHeaderStatus})
        Me.ListViewResults.ContextMenuStrip = Me.ContextMenuStripResults
        Me.ListViewResults.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewResults.FullRowSelect = True
        Me.ListViewResults.GridLines = True
        Me.ListViewResults.Location = New System.Drawing.Point(4, 4)
        Me.ListViewResults.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListViewResults.Name = "ListViewResults"
        Me.ListViewResults.Size = New System.Drawing.Size(515, 277)
        Me.ListViewResults.SmallImageList = Me.SmallImageListSigProp
        Me.ListViewResults.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.ListViewResults, "Double-Click & Right-Click for options.")
        Me.ListViewResults.UseCompatibleStateImageBehavior = False
        Me.ListViewResults.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderName
        '
        Me.ColumnHeaderName.Text = "Name"
        Me.ColumnHeaderName.Width = 150
        '
        'ColumnHeaderIssuer
        '
        Me.ColumnHeaderIssuer.Text = "Issuer"
        Me.ColumnHeaderIssuer.Width = 120
        '
        'ColumnHeaderSubject
        '
        Me.ColumnHeaderSubject.Text = "Subject"
        Me.ColumnHeaderSubject.Width = 120
        '
        'ColumnHeaderPath
        '
        Me.ColumnHeaderPath.Text = "Path"
        Me.ColumnHeaderPath.Width = 300
        '
        'ColumnHeaderSignedby
        '
        Me.ColumnHeaderSignedby.Text = "Signed By"
        Me.ColumnHeaderSignedby.Width = 120
        '
        'ColumnHeaderTimestamp
        '
        Me.ColumnHeaderTimestamp.Text = "Timestamp"
        Me.ColumnHeaderTimestamp.Width = 145
        '
        'ColumnHeaderProfessionalRule
        '
        Me.ColumnHeaderProfessionalRule.Text = "Professional Rule"
        Me.ColumnHeaderProfessionalRule.Width = 160
        '
        'ColumnHeaderQualifyingStatement
        '
        Me.ColumnHeaderQualifyingStatement.Text = "QualifyingStatement"
        Me.ColumnHeaderQualifyingStatement.Width = 160
        '
        'ColumnHeaderStatus
        '
        Me.ColumnHeaderStatus.Text = "Status"
        Me.ColumnHeaderStatus.Width = 400
        '
        'OpenFileDialogSelectXMLFiletoVerify
        '
        Me.OpenFileDialogSelectXMLFiletoVerify.DefaultExt = "xml"
        Me.OpenFileDialogSelectXMLFiletoVerify.Filter = "XML Files [*.xml]|*.xml|All Files [*.*]|*.*"
        Me.OpenFileDialogSelectXMLFiletoVerify.Multiselect = True
        Me.OpenFileDialogSelectXMLFiletoVerify.Title = "Select XML File(s) to Verify"
        '
        'ButtonChooseCertificate
        '
        Me.ButtonChooseCertificate.Location = New System.Drawing.Point(11, 7)
        Me.ButtonChooseCertificate.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonChooseCertificate.Name = "ButtonChooseCertificate"
        Me.ButtonChooseCertificate.Size = New System.Drawing.Size(149, 28)
        Me.ButtonChooseCertificate.TabIndex = 0
        Me.ButtonChooseCertificate.Text = "Choose Certificate"
        Me.ButtonChooseCertificate.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ListViewCertiticateInfo)
        Me.GroupBox1.Location = New System.Drawing.Point(8, 43)
        Me.GroupBox1.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBox1.Size = New System.Drawing.Size(504, 234)
        Me.GroupBox1.TabIndex = 11
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Certficate Information"
        '
        'ListViewCertiticateInfo
        '
        Me.ListViewCertiticateInfo.AutoArrange = False
        Me.ListViewCertiticateInfo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewCertiticateInfo.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListViewCertiticateInfo.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewCertiticateInfo.FullRowSelect = True
        Me.ListViewCertiticateInfo.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewCertiticateInfo.Location = New System.Drawing.Point(4, 19)
        Me.ListViewCertiticateInfo.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListViewCertiticateInfo.MultiSelect = False
        Me.ListViewCertiticateInfo.Name = "ListViewCertiticateInfo"
        Me.ListViewCertiticateInfo.Size = New System.Drawing.Size(496, 211)
        Me.ListViewCertiticateInfo.SmallImageList = Me.SmallImageListSigProp
        Me.ListViewCertiticateInfo.TabIndex = 11
        Me.ListViewCertiticateInfo.UseCompatibleStateImageBehavior = False
        Me.ListViewCertiticateInfo.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = ""
        Me.ColumnHeader3.Width = 140
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = ""
        Me.ColumnHeader4.Width = 350
        '
        'GroupBoxSignatureInformation
        '
        Me.GroupBoxSignatureInformation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.GroupBoxSignatureInformation.Controls.Add(Me.ListViewSignatureProperties)
        Me.GroupBoxSignatureInformation.Controls.Add(Me.LabelSignatureInformation)
        Me.GroupBoxSignatureInformation.Location = New System.Drawing.Point(8, 43)
        Me.GroupBoxSignatureInformation.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxSignatureInformation.Name = "GroupBoxSignatureInformation"
        Me.GroupBoxSignatureInformation.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.GroupBoxSignatureInformation.Size = New System.Drawing.Size(504, 234)
        Me.GroupBoxSignatureInformation.TabIndex = 11
        Me.GroupBoxSignatureInformation.TabStop = False
        Me.GroupBoxSignatureInformation.Text = "Signature Information"
        '
        'LabelSignatureInformation
        '
        Me.LabelSignatureInformation.Dock = System.Windows.Forms.DockStyle.Top
        Me.LabelSignatureInformation.Location = New System.Drawing.Point(4, 19)
        Me.LabelSignatureInformation.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.LabelSignatureInformation.Name = "LabelSignatureInformation"
        Me.LabelSignatureInformation.Size = New System.Drawing.Size(496, 23)
        Me.LabelSignatureInformation.TabIndex = 8
        Me.LabelSignatureInformation.Text = "Applies to: "
        '
        'TabControlMain
        '
        Me.TabControlMain.Controls.Add(Me.TabPageSignXMLFiles)
        Me.TabControlMain.Controls.Add(Me.TabPageVerifySignatureData)
        Me.TabControlMain.Controls.Add(Me.TabPageResults)
        Me.TabControlMain.Controls.Add(Me.TabPageLog)
        Me.TabControlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabControlMain.Location = New System.Drawing.Point(0, 28)
        Me.TabControlMain.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabControlMain.Name = "TabControlMain"
        Me.TabControlMain.SelectedIndex = 0
        Me.TabControlMain.Size = New System.Drawing.Size(531, 317)
        Me.TabControlMain.TabIndex = 3
        '
        'TabPageSignXMLFiles
        '
        Me.TabPageSignXMLFiles.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageSignXMLFiles.Controls.Add(Me.GroupBox1)
        Me.TabPageSignXMLFiles.Controls.Add(Me.ButtonSignXML)
        Me.TabPageSignXMLFiles.Controls.Add(Me.ButtonShowCertificationSelect)
        Me.TabPageSignXMLFiles.Controls.Add(Me.ButtonChooseCertificate)
        Me.TabPageSignXMLFiles.Controls.Add(Me.MenuStrip2)
        Me.TabPageSignXMLFiles.Location = New System.Drawing.Point(4, 25)
        Me.TabPageSignXMLFiles.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageSignXMLFiles.Name = "TabPageSignXMLFiles"
        Me.TabPageSignXMLFiles.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageSignXMLFiles.Size = New System.Drawing.Size(523, 288)
        Me.TabPageSignXMLFiles.TabIndex = 0
        Me.TabPageSignXMLFiles.Text = "Sign"
        '
        'ButtonShowCertificationSelect
        '
        Me.ButtonShowCertificationSelect.Enabled = False
        Me.ButtonShowCertificationSelect.Location = New System.Drawing.Point(360, 7)
        Me.ButtonShowCertificationSelect.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonShowCertificationSelect.Name = "ButtonShowCertificationSelect"
        Me.ButtonShowCertificationSelect.Size = New System.Drawing.Size(149, 28)
        Me.ButtonShowCertificationSelect.TabIndex = 1
        Me.ButtonShowCertificationSelect.Text = "Show Certificate"
        Me.ButtonShowCertificationSelect.UseVisualStyleBackColor = True
        '
        'MenuStrip2
        '
        Me.MenuStrip2.Location = New System.Drawing.Point(4, 4)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.Padding = New System.Windows.Forms.Padding(8, 2, 0, 2)
        Me.MenuStrip2.Size = New System.Drawing.Size(515, 24)
        Me.MenuStrip2.TabIndex = 13
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'TabPageVerifySignatureData
        '
        Me.TabPageVerifySignatureData.BackColor = System.Drawing.SystemColors.Control
        Me.TabPageVerifySignatureData.Controls.Add(Me.ButtonShowCertificateVerify)
        Me.TabPageVerifySignatureData.Controls.Add(Me.GroupBoxSignatureInformation)
        Me.TabPageVerifySignatureData.Controls.Add(Me.ButtonVerifyXML)
        Me.TabPageVerifySignatureData.Location = New System.Drawing.Point(4, 25)
        Me.TabPageVerifySignatureData.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageVerifySignatureData.Name = "TabPageVerifySignatureData"
        Me.TabPageVerifySignatureData.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageVerifySignatureData.Size = New System.Drawing.Size(523, 288)
        Me.TabPageVerifySignatureData.TabIndex = 1
        Me.TabPageVerifySignatureData.Text = "Verify"
        '
        'ButtonShowCertificateVerify
        '
        Me.ButtonShowCertificateVerify.Enabled = False
        Me.ButtonShowCertificateVerify.Location = New System.Drawing.Point(360, 7)
        Me.ButtonShowCertificateVerify.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ButtonShowCertificateVerify.Name = "ButtonShowCertificateVerify"
        Me.ButtonShowCertificateVerify.Size = New System.Drawing.Size(149, 28)
        Me.ButtonShowCertificateVerify.TabIndex = 4
        Me.ButtonShowCertificateVerify.Text = "Show Certificate"
        Me.ButtonShowCertificateVerify.UseVisualStyleBackColor = True
        '
        'TabPageResults
        '
        Me.TabPageResults.Controls.Add(Me.ListViewResults)
        Me.TabPageResults.Location = New System.Drawing.Point(4, 25)
        Me.TabPageResults.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageResults.Name = "TabPageResults"
        Me.TabPageResults.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageResults.Size = New System.Drawing.Size(523, 285)
        Me.TabPageResults.TabIndex = 3
        Me.TabPageResults.Text = "Results"
        Me.TabPageResults.UseVisualStyleBackColor = True
        '
        'TabPageLog
        '
        Me.TabPageLog.Controls.Add(Me.ListViewLog)
        Me.TabPageLog.Location = New System.Drawing.Point(4, 25)
        Me.TabPageLog.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageLog.Name = "TabPageLog"
        Me.TabPageLog.Padding = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.TabPageLog.Size = New System.Drawing.Size(523, 285)
        Me.TabPageLog.TabIndex = 2
        Me.TabPageLog.Text = "Log"
        Me.TabPageLog.UseVisualStyleBackColor = True
        '
        'ListViewLog
        '
        Me.ListViewLog.AutoArrange = False
        Me.ListViewLog.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListViewLog.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeaderStatusMessages})
        Me.ListViewLog.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListViewLog.FullRowSelect = True
        Me.ListViewLog.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.ListViewLog.Location = New System.Drawing.Point(4, 4)
        Me.ListViewLog.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.ListViewLog.Name = "ListViewLog"
        Me.ListViewLog.Size = New System.Drawing.Size(515, 277)
        Me.ListViewLog.TabIndex = 8
        Me.ListViewLog.UseCompatibleStateImageBehavior = False
        Me.ListViewLog.View = System.Windows.Forms.View.Details
        '
        'ColumnHeaderStatusMessages
        '
        Me.ColumnHeaderStatusMessages.Text = ""
        Me.ColumnHeaderStatusMessages.Width = 800
        '
        'FolderBrowserDialogOutput
        '
        Me.FolderBrowserDialogOutput.Description = "Select folder location for Signed files output."
        '
        'formMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(531, 370)
        Me.Controls.Add(Me.TabControlMain)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.MinimumSize = New System.Drawing.Size(546, 408)
        Me.Name = "formMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "PELTELIN XML Signing"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ContextMenuStripResults.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBoxSignatureInformation.ResumeLayout(False)
        Me.TabControlMain.ResumeLayout(False)
        Me.TabPageSignXMLFiles.ResumeLayout(False)
        Me.TabPageSignXMLFiles.PerformLayout()
        Me.TabPageVerifySignatureData.ResumeLayout(False)
        Me.TabPageResults.ResumeLayout(False)
        Me.TabPageLog.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents UndoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RedoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CopyToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents PasteToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CustomizeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ContentsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents IndexToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SearchToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialogSelectXMLFilestoSign As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ButtonSignXML As System.Windows.Forms.Button
    Friend WithEvents ButtonVerifyXML As System.Windows.Forms.Button
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents LogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SmallImageListSigProp As System.Windows.Forms.ImageList
    Friend WithEvents ListViewSignatureProperties As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents ReadmeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileDialogSelectXMLFiletoVerify As System.Windows.Forms.OpenFileDialog
    Friend WithEvents ToolStripMenuItemShowCertificate As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ButtonChooseCertificate As System.Windows.Forms.Button
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBoxSignatureInformation As System.Windows.Forms.GroupBox
    Friend WithEvents TabControlMain As System.Windows.Forms.TabControl
    Friend WithEvents TabPageSignXMLFiles As System.Windows.Forms.TabPage
    Friend WithEvents TabPageVerifySignatureData As System.Windows.Forms.TabPage
    Friend WithEvents ButtonShowCertificateVerify As System.Windows.Forms.Button
    Friend WithEvents ButtonShowCertificationSelect As System.Windows.Forms.Button
    Friend WithEvents TabPageLog As System.Windows.Forms.TabPage
    Friend WithEvents ListViewLog As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderStatusMessages As System.Windows.Forms.ColumnHeader
    Friend WithEvents LabelSignatureInformation As System.Windows.Forms.Label
    Friend WithEvents TabPageResults As System.Windows.Forms.TabPage
    Friend WithEvents ListViewResults As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeaderName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderIssuer As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderPath As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderSubject As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderStatus As System.Windows.Forms.ColumnHeader
    Friend WithEvents OutputOptionsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SetDefaultsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuStrip2 As System.Windows.Forms.MenuStrip
    Friend WithEvents SetDefaultSuffixToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripTextBoxSuffix As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents FolderBrowserDialogOutput As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ListViewCertiticateInfo As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ContextMenuStripResults As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ShowCertificateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutputFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InputFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OutputFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFolderToolStripMenuItemSame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileToolStripMenuItemSame As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ClearListToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ProfessionalInfoToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ColumnHeaderSignedby As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderTimestamp As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderProfessionalRule As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeaderQualifyingStatement As System.Windows.Forms.ColumnHeader
    Friend WithEvents ShowQualifyingStatementToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
