<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmProcessNow
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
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
        components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmProcessNow))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
        Me.DockingTabProcessNow = New C1.Win.C1Command.C1DockingTab
        Me.TabPageProcessNow = New C1.Win.C1Command.C1DockingTabPage
        Me.Picture1 = New System.Windows.Forms.Panel
        Me.ChkDescendingSort = New C1.Win.C1Input.C1CheckBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.CBSort = New C1.Win.C1Input.C1ComboBox
        Me.cmdEditRule = New C1.Win.C1Input.C1Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.cmdCancel = New C1.Win.C1Input.C1Button
        Me.cmdOK = New C1.Win.C1Input.C1Button
        Me.cmdProcessNow = New C1.Win.C1Input.C1Button
        Me.lstProcessNow = New C1.Win.C1List.C1List
        Me.cmdMultiFolder = New C1.Win.C1Input.C1Button
        Me.cmdSingleFolder = New C1.Win.C1Input.C1Button
        Me.FrameFolder = New System.Windows.Forms.GroupBox
        Me.lblEmailAddress = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.TabPageProcessMSG_EML = New C1.Win.C1Command.C1DockingTabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.lstProcessNowFileList = New C1.Win.C1List.C1List
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblMsgProgress = New System.Windows.Forms.Label
        Me.ProgressBar2 = New System.Windows.Forms.ProgressBar
        Me.cmdProcessNowMSGdirectory = New C1.Win.C1Input.C1Button
        Me.cmdEditMsgRule = New C1.Win.C1Input.C1Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmdMSGCancel = New C1.Win.C1Input.C1Button
        Me.cmdMsgOK_Click = New C1.Win.C1Input.C1Button
        Me.cmdProcessMsgNow = New C1.Win.C1Input.C1Button
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog
        CType(Me.DockingTabProcessNow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DockingTabProcessNow.SuspendLayout()
        Me.TabPageProcessNow.SuspendLayout()
        Me.Picture1.SuspendLayout()
        CType(Me.ChkDescendingSort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.CBSort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdEditRule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdOK, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdProcessNow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.lstProcessNow, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMultiFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdSingleFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.FrameFolder.SuspendLayout()
        Me.TabPageProcessMSG_EML.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.lstProcessNowFileList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.cmdProcessNowMSGdirectory, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdEditMsgRule, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMSGCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdMsgOK_Click, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdProcessMsgNow, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'DockingTabProcessNow
        '
        Me.DockingTabProcessNow.Controls.Add(Me.TabPageProcessNow)
        Me.DockingTabProcessNow.Controls.Add(Me.TabPageProcessMSG_EML)
        Me.DockingTabProcessNow.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DockingTabProcessNow.Location = New System.Drawing.Point(0, 0)
        Me.DockingTabProcessNow.Name = "DockingTabProcessNow"
        Me.DockingTabProcessNow.Size = New System.Drawing.Size(463, 378)
        Me.DockingTabProcessNow.TabIndex = 0
        Me.DockingTabProcessNow.TabsSpacing = 5
        '
        'TabPageProcessNow
        '
        Me.TabPageProcessNow.Controls.Add(Me.Picture1)
        Me.TabPageProcessNow.Location = New System.Drawing.Point(1, 23)
        Me.TabPageProcessNow.Name = "TabPageProcessNow"
        Me.TabPageProcessNow.Size = New System.Drawing.Size(461, 354)
        Me.TabPageProcessNow.TabIndex = 0
        Me.TabPageProcessNow.Text = "Process Outlook Folders"
        '
        'Picture1
        '
        Me.Picture1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Picture1.Controls.Add(Me.ChkDescendingSort)
        Me.Picture1.Controls.Add(Me.Label1)
        Me.Picture1.Controls.Add(Me.CBSort)
        Me.Picture1.Controls.Add(Me.cmdEditRule)
        Me.Picture1.Controls.Add(Me.Label2)
        Me.Picture1.Controls.Add(Me.cmdCancel)
        Me.Picture1.Controls.Add(Me.cmdOK)
        Me.Picture1.Controls.Add(Me.cmdProcessNow)
        Me.Picture1.Controls.Add(Me.lstProcessNow)
        Me.Picture1.Controls.Add(Me.cmdMultiFolder)
        Me.Picture1.Controls.Add(Me.cmdSingleFolder)
        Me.Picture1.Controls.Add(Me.FrameFolder)
        Me.Picture1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Picture1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Picture1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Picture1.Location = New System.Drawing.Point(0, 0)
        Me.Picture1.Name = "Picture1"
        Me.Picture1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Picture1.Size = New System.Drawing.Size(456, 353)
        Me.Picture1.TabIndex = 2
        Me.Picture1.TabStop = True
        '
        'ChkDescendingSort
        '
        Me.ChkDescendingSort.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChkDescendingSort.Location = New System.Drawing.Point(184, 170)
        Me.ChkDescendingSort.Name = "ChkDescendingSort"
        Me.ChkDescendingSort.Size = New System.Drawing.Size(154, 19)
        Me.ChkDescendingSort.TabIndex = 22
        Me.ChkDescendingSort.Text = "Descending Sort"
        Me.ChkDescendingSort.UseVisualStyleBackColor = False
        Me.ChkDescendingSort.Value = Nothing
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(3, 155)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(290, 13)
        Me.Label1.TabIndex = 21
        Me.Label1.Text = "Set Sort Order"
        Me.Label1.Visible = False
        '
        'CBSort
        '
        Me.CBSort.AllowSpinLoop = False
        Me.CBSort.GapHeight = 0
        Me.CBSort.ImagePadding = New System.Windows.Forms.Padding(0)
        Me.CBSort.ImageTransparentColor = System.Drawing.Color.Empty
        Me.CBSort.Items.Add("ReceivedTime")
        Me.CBSort.Items.Add("SentOn ")
        Me.CBSort.Items.Add("Subject")
        Me.CBSort.Items.Add("SenderName ")
        Me.CBSort.Items.Add("Sensitivity")
        Me.CBSort.Items.Add("Importance ")
        Me.CBSort.Items.Add("To")
        Me.CBSort.ItemsDisplayMember = ""
        Me.CBSort.ItemsValueMember = ""
        Me.CBSort.Location = New System.Drawing.Point(8, 171)
        Me.CBSort.Name = "CBSort"
        Me.CBSort.Size = New System.Drawing.Size(155, 18)
        Me.CBSort.TabIndex = 20
        Me.CBSort.Tag = Nothing
        '
        'cmdEditRule
        '
        Me.cmdEditRule.Location = New System.Drawing.Point(318, 101)
        Me.cmdEditRule.Name = "cmdEditRule"
        Me.cmdEditRule.Size = New System.Drawing.Size(129, 22)
        Me.cmdEditRule.TabIndex = 19
        Me.cmdEditRule.Text = "Edit Batch Rule..."
        Me.cmdEditRule.UseVisualStyleBackColor = True
        Me.cmdEditRule.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(315, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(137, 16)
        Me.Label2.TabIndex = 18
        Me.Label2.Text = "Edit the rule for this batch:"
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdCancel.Enabled = False
        Me.cmdCancel.Location = New System.Drawing.Point(139, 204)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(113, 24)
        Me.cmdCancel.TabIndex = 13
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdOK
        '
        Me.cmdOK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdOK.Location = New System.Drawing.Point(318, 321)
        Me.cmdOK.Name = "cmdOK"
        Me.cmdOK.Size = New System.Drawing.Size(113, 24)
        Me.cmdOK.TabIndex = 3
        Me.cmdOK.Text = "E&xit"
        Me.cmdOK.UseVisualStyleBackColor = True
        Me.cmdOK.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdProcessNow
        '
        Me.cmdProcessNow.Image = My.Resources.Resources.SaveAsPDF1
        Me.cmdProcessNow.Location = New System.Drawing.Point(19, 204)
        Me.cmdProcessNow.Name = "cmdProcessNow"
        Me.cmdProcessNow.Size = New System.Drawing.Size(114, 24)
        Me.cmdProcessNow.TabIndex = 2
        Me.cmdProcessNow.Text = "Process Now"
        Me.cmdProcessNow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdProcessNow.UseVisualStyleBackColor = True
        Me.cmdProcessNow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lstProcessNow
        '
        Me.lstProcessNow.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstProcessNow.Caption = "Outlook Folders"
        Me.lstProcessNow.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstProcessNow.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.lstProcessNow.Images.Add(CType(resources.GetObject("lstProcessNow.Images"), System.Drawing.Image))
        Me.lstProcessNow.Location = New System.Drawing.Point(20, 13)
        Me.lstProcessNow.MatchEntryTimeout = CType(2000, Long)
        Me.lstProcessNow.Name = "lstProcessNow"
        '
        '
        '
        Me.lstProcessNow.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstProcessNow.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.lstProcessNow.PreviewInfo.ZoomFactor = 75
        Me.lstProcessNow.PrintInfo.PageSettings = CType(resources.GetObject("lstProcessNow.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.lstProcessNow.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstProcessNow.ShowHeaderCheckBox = False
        Me.lstProcessNow.Size = New System.Drawing.Size(288, 139)
        Me.lstProcessNow.TabIndex = 16
        Me.lstProcessNow.Text = "C1List1"
        Me.lstProcessNow.PropBag = resources.GetString("lstProcessNow.PropBag")
        '
        'cmdMultiFolder
        '
        Me.cmdMultiFolder.Location = New System.Drawing.Point(318, 45)
        Me.cmdMultiFolder.Name = "cmdMultiFolder"
        Me.cmdMultiFolder.Size = New System.Drawing.Size(129, 22)
        Me.cmdMultiFolder.TabIndex = 1
        Me.cmdMultiFolder.Text = "Choose Multi Folder..."
        Me.cmdMultiFolder.UseVisualStyleBackColor = True
        Me.cmdMultiFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdSingleFolder
        '
        Me.cmdSingleFolder.Location = New System.Drawing.Point(318, 17)
        Me.cmdSingleFolder.Name = "cmdSingleFolder"
        Me.cmdSingleFolder.Size = New System.Drawing.Size(129, 22)
        Me.cmdSingleFolder.TabIndex = 0
        Me.cmdSingleFolder.Text = "Choose Folder..."
        Me.cmdSingleFolder.UseVisualStyleBackColor = True
        Me.cmdSingleFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'FrameFolder
        '
        Me.FrameFolder.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.FrameFolder.Controls.Add(Me.lblEmailAddress)
        Me.FrameFolder.Controls.Add(Me.ProgressBar1)
        Me.FrameFolder.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FrameFolder.ForeColor = System.Drawing.SystemColors.ControlText
        Me.FrameFolder.Location = New System.Drawing.Point(7, 238)
        Me.FrameFolder.Name = "FrameFolder"
        Me.FrameFolder.Padding = New System.Windows.Forms.Padding(0)
        Me.FrameFolder.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.FrameFolder.Size = New System.Drawing.Size(445, 77)
        Me.FrameFolder.TabIndex = 10
        Me.FrameFolder.TabStop = False
        Me.FrameFolder.Text = "Folder Progress"
        '
        'lblEmailAddress
        '
        Me.lblEmailAddress.BackColor = System.Drawing.SystemColors.Control
        Me.lblEmailAddress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblEmailAddress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEmailAddress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblEmailAddress.Location = New System.Drawing.Point(10, 23)
        Me.lblEmailAddress.Name = "lblEmailAddress"
        Me.lblEmailAddress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblEmailAddress.Size = New System.Drawing.Size(428, 32)
        Me.lblEmailAddress.TabIndex = 13
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(13, 58)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(428, 16)
        Me.ProgressBar1.TabIndex = 11
        '
        'TabPageProcessMSG_EML
        '
        Me.TabPageProcessMSG_EML.Controls.Add(Me.Panel1)
        Me.TabPageProcessMSG_EML.Location = New System.Drawing.Point(1, 23)
        Me.TabPageProcessMSG_EML.Name = "TabPageProcessMSG_EML"
        Me.TabPageProcessMSG_EML.Size = New System.Drawing.Size(461, 354)
        Me.TabPageProcessMSG_EML.TabIndex = 1
        Me.TabPageProcessMSG_EML.Text = "Process Msg and EML Files"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Panel1.Controls.Add(Me.lstProcessNowFileList)
        Me.Panel1.Controls.Add(Me.GroupBox1)
        Me.Panel1.Controls.Add(Me.cmdProcessNowMSGdirectory)
        Me.Panel1.Controls.Add(Me.cmdEditMsgRule)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.cmdMSGCancel)
        Me.Panel1.Controls.Add(Me.cmdMsgOK_Click)
        Me.Panel1.Controls.Add(Me.cmdProcessMsgNow)
        Me.Panel1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Panel1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Panel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Panel1.Size = New System.Drawing.Size(456, 353)
        Me.Panel1.TabIndex = 3
        Me.Panel1.TabStop = True
        '
        'lstProcessNowFileList
        '
        Me.lstProcessNowFileList.AddItemSeparator = Global.Microsoft.VisualBasic.ChrW(59)
        Me.lstProcessNowFileList.Caption = "Email Files"
        Me.lstProcessNowFileList.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstProcessNowFileList.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.lstProcessNowFileList.Images.Add(CType(resources.GetObject("lstProcessNowFileList.Images"), System.Drawing.Image))
        Me.lstProcessNowFileList.Location = New System.Drawing.Point(20, 13)
        Me.lstProcessNowFileList.MatchEntryTimeout = CType(2000, Long)
        Me.lstProcessNowFileList.Name = "lstProcessNowFileList"
        '
        '
        '
        Me.lstProcessNowFileList.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstProcessNowFileList.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.lstProcessNowFileList.PreviewInfo.ZoomFactor = 75
        Me.lstProcessNowFileList.PrintInfo.PageSettings = CType(resources.GetObject("lstProcessNowFileList.PrintInfo.PageSettings"), System.Drawing.Printing.PageSettings)
        Me.lstProcessNowFileList.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstProcessNowFileList.ShowHeaderCheckBox = False
        Me.lstProcessNowFileList.Size = New System.Drawing.Size(288, 180)
        Me.lstProcessNowFileList.TabIndex = 32
        Me.lstProcessNowFileList.Text = "C1List1"
        Me.lstProcessNowFileList.PropBag = resources.GetString("lstProcessNowFileList.PropBag")
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.GroupBox1.Controls.Add(Me.lblMsgProgress)
        Me.GroupBox1.Controls.Add(Me.ProgressBar2)
        Me.GroupBox1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(7, 238)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Padding = New System.Windows.Forms.Padding(0)
        Me.GroupBox1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox1.Size = New System.Drawing.Size(445, 77)
        Me.GroupBox1.TabIndex = 31
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Email File Progress"
        '
        'lblMsgProgress
        '
        Me.lblMsgProgress.BackColor = System.Drawing.SystemColors.Control
        Me.lblMsgProgress.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblMsgProgress.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMsgProgress.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblMsgProgress.Location = New System.Drawing.Point(10, 23)
        Me.lblMsgProgress.Name = "lblMsgProgress"
        Me.lblMsgProgress.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblMsgProgress.Size = New System.Drawing.Size(428, 32)
        Me.lblMsgProgress.TabIndex = 13
        '
        'ProgressBar2
        '
        Me.ProgressBar2.Location = New System.Drawing.Point(12, 58)
        Me.ProgressBar2.Name = "ProgressBar2"
        Me.ProgressBar2.Size = New System.Drawing.Size(428, 16)
        Me.ProgressBar2.TabIndex = 11
        '
        'cmdProcessNowMSGdirectory
        '
        Me.cmdProcessNowMSGdirectory.Location = New System.Drawing.Point(318, 25)
        Me.cmdProcessNowMSGdirectory.Name = "cmdProcessNowMSGdirectory"
        Me.cmdProcessNowMSGdirectory.Size = New System.Drawing.Size(129, 26)
        Me.cmdProcessNowMSGdirectory.TabIndex = 29
        Me.cmdProcessNowMSGdirectory.Text = "Choose Directory..."
        Me.cmdProcessNowMSGdirectory.UseVisualStyleBackColor = True
        Me.cmdProcessNowMSGdirectory.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdEditMsgRule
        '
        Me.cmdEditMsgRule.Location = New System.Drawing.Point(318, 101)
        Me.cmdEditMsgRule.Name = "cmdEditMsgRule"
        Me.cmdEditMsgRule.Size = New System.Drawing.Size(129, 22)
        Me.cmdEditMsgRule.TabIndex = 19
        Me.cmdEditMsgRule.Text = "Edit Batch Rule..."
        Me.cmdEditMsgRule.UseVisualStyleBackColor = True
        Me.cmdEditMsgRule.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(315, 82)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(137, 16)
        Me.Label4.TabIndex = 18
        Me.Label4.Text = "Edit the rule for this batch:"
        '
        'cmdMSGCancel
        '
        Me.cmdMSGCancel.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdMSGCancel.Enabled = False
        Me.cmdMSGCancel.Location = New System.Drawing.Point(156, 208)
        Me.cmdMSGCancel.Name = "cmdMSGCancel"
        Me.cmdMSGCancel.Size = New System.Drawing.Size(113, 24)
        Me.cmdMSGCancel.TabIndex = 13
        Me.cmdMSGCancel.Text = "&Cancel"
        Me.cmdMSGCancel.UseVisualStyleBackColor = True
        Me.cmdMSGCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdMsgOK_Click
        '
        Me.cmdMsgOK_Click.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.cmdMsgOK_Click.Location = New System.Drawing.Point(318, 321)
        Me.cmdMsgOK_Click.Name = "cmdMsgOK_Click"
        Me.cmdMsgOK_Click.Size = New System.Drawing.Size(113, 24)
        Me.cmdMsgOK_Click.TabIndex = 3
        Me.cmdMsgOK_Click.Text = "E&xit"
        Me.cmdMsgOK_Click.UseVisualStyleBackColor = True
        Me.cmdMsgOK_Click.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdProcessMsgNow
        '
        Me.cmdProcessMsgNow.Image = My.Resources.Resources.SaveAsPDF1
        Me.cmdProcessMsgNow.Location = New System.Drawing.Point(36, 208)
        Me.cmdProcessMsgNow.Name = "cmdProcessMsgNow"
        Me.cmdProcessMsgNow.Size = New System.Drawing.Size(114, 24)
        Me.cmdProcessMsgNow.TabIndex = 2
        Me.cmdProcessMsgNow.Text = "Process Now"
        Me.cmdProcessMsgNow.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdProcessMsgNow.UseVisualStyleBackColor = True
        Me.cmdProcessMsgNow.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'frmProcessNow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(463, 378)
        Me.Controls.Add(Me.DockingTabProcessNow)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(198, 224)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmProcessNow"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Save As PDF Now"
        CType(Me.DockingTabProcessNow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DockingTabProcessNow.ResumeLayout(False)
        Me.TabPageProcessNow.ResumeLayout(False)
        Me.Picture1.ResumeLayout(False)
        CType(Me.ChkDescendingSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.CBSort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdEditRule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdOK, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdProcessNow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.lstProcessNow, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMultiFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdSingleFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.FrameFolder.ResumeLayout(False)
        Me.TabPageProcessMSG_EML.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        CType(Me.lstProcessNowFileList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.cmdProcessNowMSGdirectory, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdEditMsgRule, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMSGCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdMsgOK_Click, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdProcessMsgNow, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
#End Region
	Friend WithEvents DockingTabProcessNow As C1.Win.C1Command.C1DockingTab
	Friend WithEvents TabPageProcessNow As C1.Win.C1Command.C1DockingTabPage
	Public WithEvents Picture1 As System.Windows.Forms.Panel
	Friend WithEvents ChkDescendingSort As C1.Win.C1Input.C1CheckBox
	Public WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents CBSort As C1.Win.C1Input.C1ComboBox
	Friend WithEvents cmdEditRule As C1.Win.C1Input.C1Button
	Public WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents cmdCancel As C1.Win.C1Input.C1Button
	Friend WithEvents cmdOK As C1.Win.C1Input.C1Button
	Friend WithEvents cmdProcessNow As C1.Win.C1Input.C1Button
	Friend WithEvents lstProcessNow As C1.Win.C1List.C1List
	Friend WithEvents cmdMultiFolder As C1.Win.C1Input.C1Button
	Friend WithEvents cmdSingleFolder As C1.Win.C1Input.C1Button
	Public WithEvents FrameFolder As System.Windows.Forms.GroupBox
	Public WithEvents lblEmailAddress As System.Windows.Forms.Label
    Public WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
	Friend WithEvents TabPageProcessMSG_EML As C1.Win.C1Command.C1DockingTabPage
	Public WithEvents Panel1 As System.Windows.Forms.Panel
	Public WithEvents GroupBox1 As System.Windows.Forms.GroupBox
	Public WithEvents lblMsgProgress As System.Windows.Forms.Label
	Public WithEvents ProgressBar2 As System.Windows.Forms.ProgressBar
	Friend WithEvents cmdProcessNowMSGdirectory As C1.Win.C1Input.C1Button
	Friend WithEvents cmdEditMsgRule As C1.Win.C1Input.C1Button
	Public WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents cmdMSGCancel As C1.Win.C1Input.C1Button
	Friend WithEvents cmdMsgOK_Click As C1.Win.C1Input.C1Button
	Friend WithEvents cmdProcessMsgNow As C1.Win.C1Input.C1Button
	Friend WithEvents lstProcessNowFileList As C1.Win.C1List.C1List
	Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
End Class
