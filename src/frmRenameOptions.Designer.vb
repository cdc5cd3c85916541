<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRenameOptions
#Region "Windows Form Designer generated code "
  <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
    MyBase.New()
    'This call is required by the Windows Form Designer.
    InitializeComponent()
  End Sub
  'Form overrides dispose to clean up the component list.
  <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
    If Disposing Then
      If Not components Is Nothing Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(Disposing)
  End Sub
  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer
  Public ToolTip1 As System.Windows.Forms.ToolTip
  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmRenameOptions))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.cboFolderTimeFormat = New System.Windows.Forms.ComboBox()
    Me.cboFolderDateFormat = New System.Windows.Forms.ComboBox()
    Me.txtTemplateFolder = New System.Windows.Forms.TextBox()
    Me.cboFolder = New C1.Win.C1Input.C1ComboBox()
    Me.chkFolderTruncateField = New System.Windows.Forms.CheckBox()
    Me.BtnFolderAdd = New System.Windows.Forms.Button()
    Me.cboRenameTimeFormat = New System.Windows.Forms.ComboBox()
    Me.cboRenameDateFormat = New System.Windows.Forms.ComboBox()
    Me.chkOverwriteWanted = New System.Windows.Forms.CheckBox()
    Me.chkRenameTruncateField = New System.Windows.Forms.CheckBox()
    Me.BtnRenameAdd = New System.Windows.Forms.Button()
    Me.txtBates = New System.Windows.Forms.TextBox()
    Me.txtTemplateFileName = New System.Windows.Forms.TextBox()
    Me.txtTemplateAttachmentFileName = New System.Windows.Forms.TextBox()
    Me.chkIncrementBates = New System.Windows.Forms.CheckBox()
    Me.cboRename = New C1.Win.C1Input.C1ComboBox()
    Me.cmdExit = New C1.Win.C1Input.C1Button()
    Me.DockingTabFileAndFolder = New C1.Win.C1Command.C1DockingTab()
    Me.TabPageFileRenameOptions = New C1.Win.C1Command.C1DockingTabPage()
    Me.DockingTabRename = New C1.Win.C1Command.C1DockingTab()
    Me.DockingTabRenameOptions = New C1.Win.C1Command.C1DockingTabPage()
    Me.lblTemplateFilename = New System.Windows.Forms.Label()
    Me.lblInstructions = New System.Windows.Forms.Label()
    Me.DockingTabAttachmentRename = New C1.Win.C1Command.C1DockingTabPage()
    Me.Label10 = New System.Windows.Forms.Label()
    Me.Label11 = New System.Windows.Forms.Label()
    Me.GroupBox5 = New System.Windows.Forms.GroupBox()
    Me.Label9 = New System.Windows.Forms.Label()
    Me.grpDateTimeFormat = New System.Windows.Forms.GroupBox()
    Me.lblTimeFormat = New System.Windows.Forms.Label()
    Me.btnValidateRenameFormat = New C1.Win.C1Input.C1Button()
    Me.lblDateFormat = New System.Windows.Forms.Label()
    Me.FrameKeywords = New System.Windows.Forms.GroupBox()
    Me.lblWarningRename = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.NumericRenameTruncateCount = New System.Windows.Forms.NumericUpDown()
    Me.TabPageWindowsFolderOptions = New C1.Win.C1Command.C1DockingTabPage()
    Me.GroupBox1 = New System.Windows.Forms.GroupBox()
    Me.Label8 = New System.Windows.Forms.Label()
    Me.GroupBox3 = New System.Windows.Forms.GroupBox()
    Me.lblWarningFolder = New System.Windows.Forms.Label()
    Me.Label7 = New System.Windows.Forms.Label()
    Me.NumericFolderTruncateCount = New System.Windows.Forms.NumericUpDown()
    Me.Label4 = New System.Windows.Forms.Label()
    Me.GroupBox4 = New System.Windows.Forms.GroupBox()
    Me.btnValidateFolderFormat = New C1.Win.C1Input.C1Button()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label3 = New System.Windows.Forms.Label()
    Me.FrameExamples = New System.Windows.Forms.GroupBox()
    Me.txtExampleTemplateFilename = New System.Windows.Forms.TextBox()
    Me.lblExample1ResultingFileName = New System.Windows.Forms.Label()
    Me.lblExamples = New System.Windows.Forms.Label()
    CType(Me.cboFolder, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.cboRename, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.cmdExit, System.ComponentModel.ISupportInitialize).BeginInit()
    CType(Me.DockingTabFileAndFolder, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.DockingTabFileAndFolder.SuspendLayout()
    Me.TabPageFileRenameOptions.SuspendLayout()
    CType(Me.DockingTabRename, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.DockingTabRename.SuspendLayout()
    Me.DockingTabRenameOptions.SuspendLayout()
    Me.DockingTabAttachmentRename.SuspendLayout()
    Me.GroupBox5.SuspendLayout()
    Me.grpDateTimeFormat.SuspendLayout()
    CType(Me.btnValidateRenameFormat, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.FrameKeywords.SuspendLayout()
    CType(Me.NumericRenameTruncateCount, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.TabPageWindowsFolderOptions.SuspendLayout()
    Me.GroupBox1.SuspendLayout()
    Me.GroupBox3.SuspendLayout()
    CType(Me.NumericFolderTruncateCount, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.GroupBox4.SuspendLayout()
    CType(Me.btnValidateFolderFormat, System.ComponentModel.ISupportInitialize).BeginInit()
    Me.FrameExamples.SuspendLayout()
    Me.SuspendLayout()
    '
    'cboFolderTimeFormat
    '
    Me.cboFolderTimeFormat.FormattingEnabled = True
    Me.cboFolderTimeFormat.Location = New System.Drawing.Point(250, 16)
    Me.cboFolderTimeFormat.Name = "cboFolderTimeFormat"
    Me.cboFolderTimeFormat.Size = New System.Drawing.Size(90, 21)
    Me.cboFolderTimeFormat.TabIndex = 3
    Me.ToolTip1.SetToolTip(Me.cboFolderTimeFormat, "Select Time Format. Note chosse No Time if you not want the time format.")
    '
    'cboFolderDateFormat
    '
    Me.cboFolderDateFormat.BackColor = System.Drawing.SystemColors.Window
    Me.cboFolderDateFormat.FormattingEnabled = True
    Me.cboFolderDateFormat.Location = New System.Drawing.Point(75, 16)
    Me.cboFolderDateFormat.Name = "cboFolderDateFormat"
    Me.cboFolderDateFormat.Size = New System.Drawing.Size(90, 21)
    Me.cboFolderDateFormat.TabIndex = 1
    Me.ToolTip1.SetToolTip(Me.cboFolderDateFormat, "Select Date Format. Note chosse No Date if you not want the date format.")
    '
    'txtTemplateFolder
    '
    Me.txtTemplateFolder.AcceptsReturn = True
    Me.txtTemplateFolder.BackColor = System.Drawing.SystemColors.Window
    Me.txtTemplateFolder.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtTemplateFolder.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTemplateFolder.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtTemplateFolder.Location = New System.Drawing.Point(7, 139)
    Me.txtTemplateFolder.MaxLength = 0
    Me.txtTemplateFolder.Multiline = True
    Me.txtTemplateFolder.Name = "txtTemplateFolder"
    Me.txtTemplateFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTemplateFolder.Size = New System.Drawing.Size(481, 49)
    Me.txtTemplateFolder.TabIndex = 28
    Me.txtTemplateFolder.Text = "<mimic outlook folder>"
    Me.ToolTip1.SetToolTip(Me.txtTemplateFolder, "Filename template edit control")
    '
    'cboFolder
    '
    Me.cboFolder.AllowSpinLoop = False
    Me.cboFolder.Cursor = System.Windows.Forms.Cursors.Arrow
    Me.cboFolder.DropDownStyle = C1.Win.C1Input.DropDownStyle.DropDownList
    Me.cboFolder.Font = New System.Drawing.Font("Arial", 8.0!)
    Me.cboFolder.GapHeight = 0
    Me.cboFolder.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.cboFolder.InitialSelectedIndex = 0
    Me.cboFolder.Location = New System.Drawing.Point(14, 19)
    Me.cboFolder.Name = "cboFolder"
    Me.cboFolder.Size = New System.Drawing.Size(441, 18)
    Me.cboFolder.TabIndex = 19
    Me.cboFolder.Tag = Nothing
    Me.ToolTip1.SetToolTip(Me.cboFolder, "Select keyword from list use plus to add it to the filename template")
    Me.cboFolder.VisualStyle = C1.Win.C1Input.VisualStyle.System
    '
    'chkFolderTruncateField
    '
    Me.chkFolderTruncateField.AutoSize = True
    Me.chkFolderTruncateField.Location = New System.Drawing.Point(14, 67)
    Me.chkFolderTruncateField.Name = "chkFolderTruncateField"
    Me.chkFolderTruncateField.Size = New System.Drawing.Size(191, 18)
    Me.chkFolderTruncateField.TabIndex = 21
    Me.chkFolderTruncateField.Text = "Truncate any field that longer than"
    Me.ToolTip1.SetToolTip(Me.chkFolderTruncateField, "Truncate  fields settting ")
    Me.chkFolderTruncateField.UseVisualStyleBackColor = True
    '
    'BtnFolderAdd
    '
    Me.BtnFolderAdd.Image = CType(resources.GetObject("BtnFolderAdd.Image"), System.Drawing.Image)
    Me.BtnFolderAdd.Location = New System.Drawing.Point(461, 16)
    Me.BtnFolderAdd.Name = "BtnFolderAdd"
    Me.BtnFolderAdd.Size = New System.Drawing.Size(23, 23)
    Me.BtnFolderAdd.TabIndex = 24
    Me.ToolTip1.SetToolTip(Me.BtnFolderAdd, "Adds selected keywords to filename template")
    Me.BtnFolderAdd.UseVisualStyleBackColor = True
    '
    'cboRenameTimeFormat
    '
    Me.cboRenameTimeFormat.FormattingEnabled = True
    Me.cboRenameTimeFormat.Location = New System.Drawing.Point(252, 16)
    Me.cboRenameTimeFormat.Name = "cboRenameTimeFormat"
    Me.cboRenameTimeFormat.Size = New System.Drawing.Size(90, 21)
    Me.cboRenameTimeFormat.TabIndex = 3
    Me.ToolTip1.SetToolTip(Me.cboRenameTimeFormat, "Select Time Format. Note chosse No Time if you not want the time format.")
    '
    'cboRenameDateFormat
    '
    Me.cboRenameDateFormat.BackColor = System.Drawing.SystemColors.Window
    Me.cboRenameDateFormat.FormattingEnabled = True
    Me.cboRenameDateFormat.Location = New System.Drawing.Point(75, 16)
    Me.cboRenameDateFormat.Name = "cboRenameDateFormat"
    Me.cboRenameDateFormat.Size = New System.Drawing.Size(90, 21)
    Me.cboRenameDateFormat.TabIndex = 1
    Me.ToolTip1.SetToolTip(Me.cboRenameDateFormat, "Select Date Format. Note chosse No Date if you not want the date format.")
    '
    'chkOverwriteWanted
    '
    Me.chkOverwriteWanted.AutoSize = True
    Me.chkOverwriteWanted.Location = New System.Drawing.Point(14, 56)
    Me.chkOverwriteWanted.Name = "chkOverwriteWanted"
    Me.chkOverwriteWanted.Size = New System.Drawing.Size(138, 18)
    Me.chkOverwriteWanted.TabIndex = 20
    Me.chkOverwriteWanted.Text = "Overwrite existing files"
    Me.ToolTip1.SetToolTip(Me.chkOverwriteWanted, "Overwrite file with the same name.")
    Me.chkOverwriteWanted.UseVisualStyleBackColor = True
    '
    'chkRenameTruncateField
    '
    Me.chkRenameTruncateField.AutoSize = True
    Me.chkRenameTruncateField.Location = New System.Drawing.Point(14, 80)
    Me.chkRenameTruncateField.Name = "chkRenameTruncateField"
    Me.chkRenameTruncateField.Size = New System.Drawing.Size(191, 18)
    Me.chkRenameTruncateField.TabIndex = 21
    Me.chkRenameTruncateField.Text = "Truncate any field that longer than"
    Me.ToolTip1.SetToolTip(Me.chkRenameTruncateField, "Truncate  fields settting ")
    Me.chkRenameTruncateField.UseVisualStyleBackColor = True
    '
    'BtnRenameAdd
    '
    Me.BtnRenameAdd.Image = CType(resources.GetObject("BtnRenameAdd.Image"), System.Drawing.Image)
    Me.BtnRenameAdd.Location = New System.Drawing.Point(461, 13)
    Me.BtnRenameAdd.Name = "BtnRenameAdd"
    Me.BtnRenameAdd.Size = New System.Drawing.Size(23, 23)
    Me.BtnRenameAdd.TabIndex = 24
    Me.ToolTip1.SetToolTip(Me.BtnRenameAdd, "Adds selected keywords to filename template")
    Me.BtnRenameAdd.UseVisualStyleBackColor = True
    '
    'txtBates
    '
    Me.txtBates.Location = New System.Drawing.Point(64, 19)
    Me.txtBates.Name = "txtBates"
    Me.txtBates.Size = New System.Drawing.Size(100, 20)
    Me.txtBates.TabIndex = 8
    Me.txtBates.Text = "00000001"
    Me.ToolTip1.SetToolTip(Me.txtBates, "this number will be incremented with leading zeros ")
    '
    'txtTemplateFileName
    '
    Me.txtTemplateFileName.AcceptsReturn = True
    Me.txtTemplateFileName.BackColor = System.Drawing.SystemColors.Window
    Me.txtTemplateFileName.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtTemplateFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTemplateFileName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtTemplateFileName.Location = New System.Drawing.Point(21, 119)
    Me.txtTemplateFileName.MaxLength = 0
    Me.txtTemplateFileName.Multiline = True
    Me.txtTemplateFileName.Name = "txtTemplateFileName"
    Me.txtTemplateFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTemplateFileName.Size = New System.Drawing.Size(481, 45)
    Me.txtTemplateFileName.TabIndex = 23
    Me.txtTemplateFileName.Text = "<subject>-<received date;yyyy-MM-dd HH:mm>"
    Me.ToolTip1.SetToolTip(Me.txtTemplateFileName, "Filename template edit control")
    '
    'txtTemplateAttachmentFileName
    '
    Me.txtTemplateAttachmentFileName.AcceptsReturn = True
    Me.txtTemplateAttachmentFileName.BackColor = System.Drawing.SystemColors.Window
    Me.txtTemplateAttachmentFileName.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtTemplateAttachmentFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtTemplateAttachmentFileName.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtTemplateAttachmentFileName.Location = New System.Drawing.Point(21, 119)
    Me.txtTemplateAttachmentFileName.MaxLength = 0
    Me.txtTemplateAttachmentFileName.Multiline = True
    Me.txtTemplateAttachmentFileName.Name = "txtTemplateAttachmentFileName"
    Me.txtTemplateAttachmentFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtTemplateAttachmentFileName.Size = New System.Drawing.Size(481, 45)
    Me.txtTemplateAttachmentFileName.TabIndex = 26
    Me.txtTemplateAttachmentFileName.Text = " - <append attachment name>"
    Me.ToolTip1.SetToolTip(Me.txtTemplateAttachmentFileName, "Filename template edit control")
    '
    'chkIncrementBates
    '
    Me.chkIncrementBates.AutoSize = True
    Me.chkIncrementBates.Location = New System.Drawing.Point(196, 21)
    Me.chkIncrementBates.Name = "chkIncrementBates"
    Me.chkIncrementBates.Size = New System.Drawing.Size(191, 17)
    Me.chkIncrementBates.TabIndex = 21
    Me.chkIncrementBates.Text = "Increment the bates for attachment"
    Me.ToolTip1.SetToolTip(Me.chkIncrementBates, "Increment the bates number for attachment when they are saved as separate files")
    Me.chkIncrementBates.UseVisualStyleBackColor = True
    '
    'cboRename
    '
    Me.cboRename.AllowSpinLoop = False
    Me.cboRename.Cursor = System.Windows.Forms.Cursors.Arrow
    Me.cboRename.DropDownStyle = C1.Win.C1Input.DropDownStyle.DropDownList
    Me.cboRename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.cboRename.GapHeight = 0
    Me.cboRename.ImagePadding = New System.Windows.Forms.Padding(0)
    Me.cboRename.InitialSelectedIndex = 0
    Me.cboRename.Location = New System.Drawing.Point(14, 16)
    Me.cboRename.Name = "cboRename"
    Me.cboRename.Size = New System.Drawing.Size(441, 18)
    Me.cboRename.TabIndex = 19
    Me.cboRename.Tag = Nothing
    Me.ToolTip1.SetToolTip(Me.cboRename, "Select keyword from list use plus to add it to the filename template")
    Me.cboRename.VisualStyle = C1.Win.C1Input.VisualStyle.System
    '
    'cmdExit
    '
    Me.cmdExit.DialogResult = System.Windows.Forms.DialogResult.OK
    Me.cmdExit.Location = New System.Drawing.Point(422, 603)
    Me.cmdExit.Name = "cmdExit"
    Me.cmdExit.Size = New System.Drawing.Size(94, 22)
    Me.cmdExit.TabIndex = 0
    Me.cmdExit.Text = "E&xit"
    Me.cmdExit.UseVisualStyleBackColor = True
    Me.cmdExit.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    'DockingTabFileAndFolder
    '
    Me.DockingTabFileAndFolder.Controls.Add(Me.TabPageFileRenameOptions)
    Me.DockingTabFileAndFolder.Controls.Add(Me.TabPageWindowsFolderOptions)
    Me.DockingTabFileAndFolder.Dock = System.Windows.Forms.DockStyle.Top
    Me.DockingTabFileAndFolder.Location = New System.Drawing.Point(0, 0)
    Me.DockingTabFileAndFolder.Name = "DockingTabFileAndFolder"
    Me.DockingTabFileAndFolder.Size = New System.Drawing.Size(527, 446)
    Me.DockingTabFileAndFolder.TabIndex = 1
    Me.DockingTabFileAndFolder.TabsSpacing = 5
    Me.DockingTabFileAndFolder.TabTextAlignment = System.Drawing.StringAlignment.Near
    '
    'TabPageFileRenameOptions
    '
    Me.TabPageFileRenameOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.TabPageFileRenameOptions.Controls.Add(Me.DockingTabRename)
    Me.TabPageFileRenameOptions.Controls.Add(Me.GroupBox5)
    Me.TabPageFileRenameOptions.Controls.Add(Me.grpDateTimeFormat)
    Me.TabPageFileRenameOptions.Controls.Add(Me.FrameKeywords)
    Me.TabPageFileRenameOptions.Location = New System.Drawing.Point(1, 24)
    Me.TabPageFileRenameOptions.Name = "TabPageFileRenameOptions"
    Me.TabPageFileRenameOptions.Size = New System.Drawing.Size(525, 421)
    Me.TabPageFileRenameOptions.TabIndex = 0
    Me.TabPageFileRenameOptions.Text = "File Rename Options"
    '
    'DockingTabRename
    '
    Me.DockingTabRename.Controls.Add(Me.DockingTabRenameOptions)
    Me.DockingTabRename.Controls.Add(Me.DockingTabAttachmentRename)
    Me.DockingTabRename.Dock = System.Windows.Forms.DockStyle.Top
    Me.DockingTabRename.Location = New System.Drawing.Point(0, 0)
    Me.DockingTabRename.Name = "DockingTabRename"
    Me.DockingTabRename.Size = New System.Drawing.Size(525, 199)
    Me.DockingTabRename.TabIndex = 27
    Me.DockingTabRename.TabsSpacing = 5
    Me.DockingTabRename.TabTextAlignment = System.Drawing.StringAlignment.Near
    '
    'DockingTabRenameOptions
    '
    Me.DockingTabRenameOptions.Controls.Add(Me.txtTemplateFileName)
    Me.DockingTabRenameOptions.Controls.Add(Me.lblTemplateFilename)
    Me.DockingTabRenameOptions.Controls.Add(Me.lblInstructions)
    Me.DockingTabRenameOptions.Location = New System.Drawing.Point(1, 24)
    Me.DockingTabRenameOptions.Name = "DockingTabRenameOptions"
    Me.DockingTabRenameOptions.Size = New System.Drawing.Size(523, 174)
    Me.DockingTabRenameOptions.TabIndex = 0
    Me.DockingTabRenameOptions.Text = "Rename Options"
    '
    'lblTemplateFilename
    '
    Me.lblTemplateFilename.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.lblTemplateFilename.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblTemplateFilename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTemplateFilename.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblTemplateFilename.Location = New System.Drawing.Point(18, 103)
    Me.lblTemplateFilename.Name = "lblTemplateFilename"
    Me.lblTemplateFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblTemplateFilename.Size = New System.Drawing.Size(168, 13)
    Me.lblTemplateFilename.TabIndex = 25
    Me.lblTemplateFilename.Text = "Template Filename:"
    '
    'lblInstructions
    '
    Me.lblInstructions.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.lblInstructions.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblInstructions.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblInstructions.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblInstructions.Location = New System.Drawing.Point(16, 10)
    Me.lblInstructions.Name = "lblInstructions"
    Me.lblInstructions.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblInstructions.Size = New System.Drawing.Size(490, 93)
    Me.lblInstructions.TabIndex = 24
    Me.lblInstructions.Text = resources.GetString("lblInstructions.Text")
    '
    'DockingTabAttachmentRename
    '
    Me.DockingTabAttachmentRename.Controls.Add(Me.txtTemplateAttachmentFileName)
    Me.DockingTabAttachmentRename.Controls.Add(Me.Label10)
    Me.DockingTabAttachmentRename.Controls.Add(Me.Label11)
    Me.DockingTabAttachmentRename.Location = New System.Drawing.Point(1, 24)
    Me.DockingTabAttachmentRename.Name = "DockingTabAttachmentRename"
    Me.DockingTabAttachmentRename.Size = New System.Drawing.Size(523, 174)
    Me.DockingTabAttachmentRename.TabIndex = 1
    Me.DockingTabAttachmentRename.Text = "Attachment Rename Options"
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label10.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label10.Location = New System.Drawing.Point(18, 103)
    Me.Label10.Name = "Label10"
    Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label10.Size = New System.Drawing.Size(168, 13)
    Me.Label10.TabIndex = 28
    Me.Label10.Text = "Template Attachment Filename:"
    '
    'Label11
    '
    Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label11.Location = New System.Drawing.Point(16, 10)
    Me.Label11.Name = "Label11"
    Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label11.Size = New System.Drawing.Size(490, 93)
    Me.Label11.TabIndex = 27
    Me.Label11.Text = resources.GetString("Label11.Text")
    '
    'GroupBox5
    '
    Me.GroupBox5.Controls.Add(Me.chkIncrementBates)
    Me.GroupBox5.Controls.Add(Me.txtBates)
    Me.GroupBox5.Controls.Add(Me.Label9)
    Me.GroupBox5.Location = New System.Drawing.Point(15, 364)
    Me.GroupBox5.Name = "GroupBox5"
    Me.GroupBox5.Size = New System.Drawing.Size(495, 47)
    Me.GroupBox5.TabIndex = 26
    Me.GroupBox5.TabStop = False
    Me.GroupBox5.Text = "Bates Number"
    '
    'Label9
    '
    Me.Label9.AutoSize = True
    Me.Label9.Location = New System.Drawing.Point(11, 22)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(47, 13)
    Me.Label9.TabIndex = 7
    Me.Label9.Text = "Number:"
    '
    'grpDateTimeFormat
    '
    Me.grpDateTimeFormat.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.grpDateTimeFormat.Controls.Add(Me.cboRenameTimeFormat)
    Me.grpDateTimeFormat.Controls.Add(Me.lblTimeFormat)
    Me.grpDateTimeFormat.Controls.Add(Me.cboRenameDateFormat)
    Me.grpDateTimeFormat.Controls.Add(Me.btnValidateRenameFormat)
    Me.grpDateTimeFormat.Controls.Add(Me.lblDateFormat)
    Me.grpDateTimeFormat.Location = New System.Drawing.Point(14, 312)
    Me.grpDateTimeFormat.Name = "grpDateTimeFormat"
    Me.grpDateTimeFormat.Size = New System.Drawing.Size(499, 46)
    Me.grpDateTimeFormat.TabIndex = 25
    Me.grpDateTimeFormat.TabStop = False
    Me.grpDateTimeFormat.Text = "Date and Time Formats"
    '
    'lblTimeFormat
    '
    Me.lblTimeFormat.AutoSize = True
    Me.lblTimeFormat.ForeColor = System.Drawing.SystemColors.Desktop
    Me.lblTimeFormat.Location = New System.Drawing.Point(180, 20)
    Me.lblTimeFormat.Name = "lblTimeFormat"
    Me.lblTimeFormat.Size = New System.Drawing.Size(68, 13)
    Me.lblTimeFormat.TabIndex = 2
    Me.lblTimeFormat.Text = "Time Format:"
    '
    'btnValidateRenameFormat
    '
    Me.btnValidateRenameFormat.Location = New System.Drawing.Point(354, 16)
    Me.btnValidateRenameFormat.Name = "btnValidateRenameFormat"
    Me.btnValidateRenameFormat.Size = New System.Drawing.Size(134, 22)
    Me.btnValidateRenameFormat.TabIndex = 16
    Me.btnValidateRenameFormat.Text = "&Validate Format"
    Me.btnValidateRenameFormat.UseVisualStyleBackColor = True
    Me.btnValidateRenameFormat.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    'lblDateFormat
    '
    Me.lblDateFormat.AutoSize = True
    Me.lblDateFormat.ForeColor = System.Drawing.SystemColors.Desktop
    Me.lblDateFormat.Location = New System.Drawing.Point(5, 20)
    Me.lblDateFormat.Name = "lblDateFormat"
    Me.lblDateFormat.Size = New System.Drawing.Size(68, 13)
    Me.lblDateFormat.TabIndex = 0
    Me.lblDateFormat.Text = "Date Format:"
    '
    'FrameKeywords
    '
    Me.FrameKeywords.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.FrameKeywords.Controls.Add(Me.lblWarningRename)
    Me.FrameKeywords.Controls.Add(Me.BtnRenameAdd)
    Me.FrameKeywords.Controls.Add(Me.Label1)
    Me.FrameKeywords.Controls.Add(Me.NumericRenameTruncateCount)
    Me.FrameKeywords.Controls.Add(Me.chkRenameTruncateField)
    Me.FrameKeywords.Controls.Add(Me.chkOverwriteWanted)
    Me.FrameKeywords.Controls.Add(Me.cboRename)
    Me.FrameKeywords.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameKeywords.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FrameKeywords.Location = New System.Drawing.Point(14, 205)
    Me.FrameKeywords.Name = "FrameKeywords"
    Me.FrameKeywords.Padding = New System.Windows.Forms.Padding(0)
    Me.FrameKeywords.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.FrameKeywords.Size = New System.Drawing.Size(501, 101)
    Me.FrameKeywords.TabIndex = 23
    Me.FrameKeywords.TabStop = False
    Me.FrameKeywords.Text = "Keywords"
    '
    'lblWarningRename
    '
    Me.lblWarningRename.AutoSize = True
    Me.lblWarningRename.ForeColor = System.Drawing.Color.Red
    Me.lblWarningRename.Location = New System.Drawing.Point(17, 39)
    Me.lblWarningRename.Name = "lblWarningRename"
    Me.lblWarningRename.Size = New System.Drawing.Size(291, 14)
    Me.lblWarningRename.TabIndex = 26
    Me.lblWarningRename.Text = "Warning automatically rename the PDF when saving is off. "
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(251, 81)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(60, 14)
    Me.Label1.TabIndex = 23
    Me.Label1.Text = "characters"
    '
    'NumericRenameTruncateCount
    '
    Me.NumericRenameTruncateCount.Location = New System.Drawing.Point(206, 79)
    Me.NumericRenameTruncateCount.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
    Me.NumericRenameTruncateCount.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.NumericRenameTruncateCount.Name = "NumericRenameTruncateCount"
    Me.NumericRenameTruncateCount.Size = New System.Drawing.Size(39, 20)
    Me.NumericRenameTruncateCount.TabIndex = 22
    Me.NumericRenameTruncateCount.Value = New Decimal(New Integer() {100, 0, 0, 0})
    '
    'TabPageWindowsFolderOptions
    '
    Me.TabPageWindowsFolderOptions.Controls.Add(Me.GroupBox1)
    Me.TabPageWindowsFolderOptions.Location = New System.Drawing.Point(1, 24)
    Me.TabPageWindowsFolderOptions.Name = "TabPageWindowsFolderOptions"
    Me.TabPageWindowsFolderOptions.Size = New System.Drawing.Size(525, 421)
    Me.TabPageWindowsFolderOptions.TabIndex = 1
    Me.TabPageWindowsFolderOptions.Text = "Windows Folder Creation Options"
    '
    'GroupBox1
    '
    Me.GroupBox1.Controls.Add(Me.Label8)
    Me.GroupBox1.Controls.Add(Me.GroupBox3)
    Me.GroupBox1.Controls.Add(Me.txtTemplateFolder)
    Me.GroupBox1.Controls.Add(Me.Label4)
    Me.GroupBox1.Controls.Add(Me.GroupBox4)
    Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
    Me.GroupBox1.Name = "GroupBox1"
    Me.GroupBox1.Size = New System.Drawing.Size(519, 505)
    Me.GroupBox1.TabIndex = 0
    Me.GroupBox1.TabStop = False
    Me.GroupBox1.Text = "Folder Options"
    '
    'Label8
    '
    Me.Label8.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label8.Location = New System.Drawing.Point(9, 14)
    Me.Label8.Name = "Label8"
    Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label8.Size = New System.Drawing.Size(490, 91)
    Me.Label8.TabIndex = 32
    Me.Label8.Text = resources.GetString("Label8.Text")
    '
    'GroupBox3
    '
    Me.GroupBox3.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.GroupBox3.Controls.Add(Me.lblWarningFolder)
    Me.GroupBox3.Controls.Add(Me.BtnFolderAdd)
    Me.GroupBox3.Controls.Add(Me.Label7)
    Me.GroupBox3.Controls.Add(Me.NumericFolderTruncateCount)
    Me.GroupBox3.Controls.Add(Me.chkFolderTruncateField)
    Me.GroupBox3.Controls.Add(Me.cboFolder)
    Me.GroupBox3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
    Me.GroupBox3.Location = New System.Drawing.Point(7, 203)
    Me.GroupBox3.Name = "GroupBox3"
    Me.GroupBox3.Padding = New System.Windows.Forms.Padding(0)
    Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.GroupBox3.Size = New System.Drawing.Size(506, 101)
    Me.GroupBox3.TabIndex = 31
    Me.GroupBox3.TabStop = False
    Me.GroupBox3.Text = "Keywords"
    '
    'lblWarningFolder
    '
    Me.lblWarningFolder.AutoSize = True
    Me.lblWarningFolder.ForeColor = System.Drawing.Color.Red
    Me.lblWarningFolder.Location = New System.Drawing.Point(18, 43)
    Me.lblWarningFolder.Name = "lblWarningFolder"
    Me.lblWarningFolder.Size = New System.Drawing.Size(290, 14)
    Me.lblWarningFolder.TabIndex = 25
    Me.lblWarningFolder.Text = "Warning automatically create windows folders path is off. "
    '
    'Label7
    '
    Me.Label7.AutoSize = True
    Me.Label7.Location = New System.Drawing.Point(251, 68)
    Me.Label7.Name = "Label7"
    Me.Label7.Size = New System.Drawing.Size(60, 14)
    Me.Label7.TabIndex = 23
    Me.Label7.Text = "characters"
    '
    'NumericFolderTruncateCount
    '
    Me.NumericFolderTruncateCount.Location = New System.Drawing.Point(206, 66)
    Me.NumericFolderTruncateCount.Maximum = New Decimal(New Integer() {999, 0, 0, 0})
    Me.NumericFolderTruncateCount.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
    Me.NumericFolderTruncateCount.Name = "NumericFolderTruncateCount"
    Me.NumericFolderTruncateCount.Size = New System.Drawing.Size(39, 20)
    Me.NumericFolderTruncateCount.TabIndex = 22
    Me.NumericFolderTruncateCount.Value = New Decimal(New Integer() {100, 0, 0, 0})
    '
    'Label4
    '
    Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label4.Location = New System.Drawing.Point(6, 123)
    Me.Label4.Name = "Label4"
    Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label4.Size = New System.Drawing.Size(168, 13)
    Me.Label4.TabIndex = 29
    Me.Label4.Text = "Template Folder:"
    '
    'GroupBox4
    '
    Me.GroupBox4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.GroupBox4.Controls.Add(Me.btnValidateFolderFormat)
    Me.GroupBox4.Controls.Add(Me.cboFolderTimeFormat)
    Me.GroupBox4.Controls.Add(Me.Label2)
    Me.GroupBox4.Controls.Add(Me.cboFolderDateFormat)
    Me.GroupBox4.Controls.Add(Me.Label3)
    Me.GroupBox4.Location = New System.Drawing.Point(11, 310)
    Me.GroupBox4.Name = "GroupBox4"
    Me.GroupBox4.Size = New System.Drawing.Size(499, 46)
    Me.GroupBox4.TabIndex = 27
    Me.GroupBox4.TabStop = False
    Me.GroupBox4.Text = "Date and Time Formats"
    '
    'btnValidateFolderFormat
    '
    Me.btnValidateFolderFormat.Location = New System.Drawing.Point(359, 14)
    Me.btnValidateFolderFormat.Name = "btnValidateFolderFormat"
    Me.btnValidateFolderFormat.Size = New System.Drawing.Size(134, 22)
    Me.btnValidateFolderFormat.TabIndex = 17
    Me.btnValidateFolderFormat.Text = "&Validate Format"
    Me.btnValidateFolderFormat.UseVisualStyleBackColor = True
    Me.btnValidateFolderFormat.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.ForeColor = System.Drawing.SystemColors.Desktop
    Me.Label2.Location = New System.Drawing.Point(178, 20)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(68, 13)
    Me.Label2.TabIndex = 2
    Me.Label2.Text = "Time Format:"
    '
    'Label3
    '
    Me.Label3.AutoSize = True
    Me.Label3.ForeColor = System.Drawing.SystemColors.Desktop
    Me.Label3.Location = New System.Drawing.Point(5, 20)
    Me.Label3.Name = "Label3"
    Me.Label3.Size = New System.Drawing.Size(68, 13)
    Me.Label3.TabIndex = 0
    Me.Label3.Text = "Date Format:"
    '
    'FrameExamples
    '
    Me.FrameExamples.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.FrameExamples.Controls.Add(Me.txtExampleTemplateFilename)
    Me.FrameExamples.Controls.Add(Me.lblExample1ResultingFileName)
    Me.FrameExamples.Controls.Add(Me.lblExamples)
    Me.FrameExamples.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FrameExamples.ForeColor = System.Drawing.SystemColors.ControlText
    Me.FrameExamples.Location = New System.Drawing.Point(17, 451)
    Me.FrameExamples.Name = "FrameExamples"
    Me.FrameExamples.Padding = New System.Windows.Forms.Padding(0)
    Me.FrameExamples.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.FrameExamples.Size = New System.Drawing.Size(499, 146)
    Me.FrameExamples.TabIndex = 25
    Me.FrameExamples.TabStop = False
    Me.FrameExamples.Text = "Live Example"
    '
    'txtExampleTemplateFilename
    '
    Me.txtExampleTemplateFilename.AcceptsReturn = True
    Me.txtExampleTemplateFilename.BackColor = System.Drawing.SystemColors.Window
    Me.txtExampleTemplateFilename.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.txtExampleTemplateFilename.Enabled = False
    Me.txtExampleTemplateFilename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.txtExampleTemplateFilename.ForeColor = System.Drawing.SystemColors.WindowText
    Me.txtExampleTemplateFilename.Location = New System.Drawing.Point(18, 62)
    Me.txtExampleTemplateFilename.MaxLength = 256
    Me.txtExampleTemplateFilename.Multiline = True
    Me.txtExampleTemplateFilename.Name = "txtExampleTemplateFilename"
    Me.txtExampleTemplateFilename.ReadOnly = True
    Me.txtExampleTemplateFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.txtExampleTemplateFilename.Size = New System.Drawing.Size(468, 69)
    Me.txtExampleTemplateFilename.TabIndex = 15
    Me.txtExampleTemplateFilename.Text = "Accounting---<sender name>---<subject>"
    '
    'lblExample1ResultingFileName
    '
    Me.lblExample1ResultingFileName.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.lblExample1ResultingFileName.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblExample1ResultingFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExample1ResultingFileName.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblExample1ResultingFileName.Location = New System.Drawing.Point(15, 46)
    Me.lblExample1ResultingFileName.Name = "lblExample1ResultingFileName"
    Me.lblExample1ResultingFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblExample1ResultingFileName.Size = New System.Drawing.Size(118, 13)
    Me.lblExample1ResultingFileName.TabIndex = 16
    Me.lblExample1ResultingFileName.Text = "Resulting File Name:"
    '
    'lblExamples
    '
    Me.lblExamples.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.lblExamples.Cursor = System.Windows.Forms.Cursors.Default
    Me.lblExamples.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblExamples.ForeColor = System.Drawing.SystemColors.ControlText
    Me.lblExamples.Location = New System.Drawing.Point(15, 13)
    Me.lblExamples.Name = "lblExamples"
    Me.lblExamples.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.lblExamples.Size = New System.Drawing.Size(474, 33)
    Me.lblExamples.TabIndex = 13
    Me.lblExamples.Text = "Assume an email with one attachment (""MonthlyExpenses.xls"") from Bob Jones (bob.j" & _
    "ones@mycompany.com) arrives with subject ""RE: Need expense report from last mon" & _
    "th""."
    '
    'frmRenameOptions
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(527, 636)
    Me.Controls.Add(Me.FrameExamples)
    Me.Controls.Add(Me.DockingTabFileAndFolder)
    Me.Controls.Add(Me.cmdExit)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(4, 30)
    Me.Name = "frmRenameOptions"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Renaming Options"
    CType(Me.cboFolder, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cboRename, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.cmdExit, System.ComponentModel.ISupportInitialize).EndInit()
    CType(Me.DockingTabFileAndFolder, System.ComponentModel.ISupportInitialize).EndInit()
    Me.DockingTabFileAndFolder.ResumeLayout(False)
    Me.TabPageFileRenameOptions.ResumeLayout(False)
    CType(Me.DockingTabRename, System.ComponentModel.ISupportInitialize).EndInit()
    Me.DockingTabRename.ResumeLayout(False)
    Me.DockingTabRenameOptions.ResumeLayout(False)
    Me.DockingTabRenameOptions.PerformLayout()
    Me.DockingTabAttachmentRename.ResumeLayout(False)
    Me.DockingTabAttachmentRename.PerformLayout()
    Me.GroupBox5.ResumeLayout(False)
    Me.GroupBox5.PerformLayout()
    Me.grpDateTimeFormat.ResumeLayout(False)
    Me.grpDateTimeFormat.PerformLayout()
    CType(Me.btnValidateRenameFormat, System.ComponentModel.ISupportInitialize).EndInit()
    Me.FrameKeywords.ResumeLayout(False)
    Me.FrameKeywords.PerformLayout()
    CType(Me.NumericRenameTruncateCount, System.ComponentModel.ISupportInitialize).EndInit()
    Me.TabPageWindowsFolderOptions.ResumeLayout(False)
    Me.GroupBox1.ResumeLayout(False)
    Me.GroupBox1.PerformLayout()
    Me.GroupBox3.ResumeLayout(False)
    Me.GroupBox3.PerformLayout()
    CType(Me.NumericFolderTruncateCount, System.ComponentModel.ISupportInitialize).EndInit()
    Me.GroupBox4.ResumeLayout(False)
    Me.GroupBox4.PerformLayout()
    CType(Me.btnValidateFolderFormat, System.ComponentModel.ISupportInitialize).EndInit()
    Me.FrameExamples.ResumeLayout(False)
    Me.FrameExamples.PerformLayout()
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents cmdExit As C1.Win.C1Input.C1Button
  Friend WithEvents DockingTabFileAndFolder As C1.Win.C1Command.C1DockingTab
  Friend WithEvents TabPageFileRenameOptions As C1.Win.C1Command.C1DockingTabPage
  Friend WithEvents TabPageWindowsFolderOptions As C1.Win.C1Command.C1DockingTabPage
  Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
  Public WithEvents Label8 As System.Windows.Forms.Label
  Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
  Friend WithEvents BtnFolderAdd As System.Windows.Forms.Button
  Friend WithEvents Label7 As System.Windows.Forms.Label
  Friend WithEvents NumericFolderTruncateCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents chkFolderTruncateField As System.Windows.Forms.CheckBox
  Friend WithEvents cboFolder As C1.Win.C1Input.C1ComboBox
  Public WithEvents txtTemplateFolder As System.Windows.Forms.TextBox
  Public WithEvents Label4 As System.Windows.Forms.Label
  Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
  Friend WithEvents btnValidateFolderFormat As C1.Win.C1Input.C1Button
  Friend WithEvents cboFolderTimeFormat As System.Windows.Forms.ComboBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents cboFolderDateFormat As System.Windows.Forms.ComboBox
  Friend WithEvents Label3 As System.Windows.Forms.Label
  Friend WithEvents DockingTabRename As C1.Win.C1Command.C1DockingTab
  Friend WithEvents DockingTabRenameOptions As C1.Win.C1Command.C1DockingTabPage
  Public WithEvents txtTemplateFileName As System.Windows.Forms.TextBox
  Public WithEvents lblTemplateFilename As System.Windows.Forms.Label
  Public WithEvents lblInstructions As System.Windows.Forms.Label
  Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
  Friend WithEvents txtBates As System.Windows.Forms.TextBox
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents grpDateTimeFormat As System.Windows.Forms.GroupBox
  Friend WithEvents cboRenameTimeFormat As System.Windows.Forms.ComboBox
  Friend WithEvents lblTimeFormat As System.Windows.Forms.Label
  Friend WithEvents cboRenameDateFormat As System.Windows.Forms.ComboBox
  Friend WithEvents btnValidateRenameFormat As C1.Win.C1Input.C1Button
  Friend WithEvents lblDateFormat As System.Windows.Forms.Label
  Public WithEvents FrameKeywords As System.Windows.Forms.GroupBox
  Friend WithEvents BtnRenameAdd As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents NumericRenameTruncateCount As System.Windows.Forms.NumericUpDown
  Friend WithEvents chkRenameTruncateField As System.Windows.Forms.CheckBox
  Friend WithEvents chkOverwriteWanted As System.Windows.Forms.CheckBox
  Friend WithEvents DockingTabAttachmentRename As C1.Win.C1Command.C1DockingTabPage
  Public WithEvents txtTemplateAttachmentFileName As System.Windows.Forms.TextBox
  Public WithEvents Label10 As System.Windows.Forms.Label
  Public WithEvents Label11 As System.Windows.Forms.Label
  Friend WithEvents chkIncrementBates As System.Windows.Forms.CheckBox
  Friend WithEvents cboRename As C1.Win.C1Input.C1ComboBox
  Friend WithEvents lblWarningFolder As System.Windows.Forms.Label
  Public WithEvents FrameExamples As System.Windows.Forms.GroupBox
  Public WithEvents txtExampleTemplateFilename As System.Windows.Forms.TextBox
  Public WithEvents lblExample1ResultingFileName As System.Windows.Forms.Label
  Public WithEvents lblExamples As System.Windows.Forms.Label
  Friend WithEvents lblWarningRename As System.Windows.Forms.Label
#End Region 
End Class
