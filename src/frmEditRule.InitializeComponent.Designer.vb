Partial Class frmEditRule
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmEditRule))
        Me.vsIndexTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpTimedRule = New System.Windows.Forms.GroupBox()
        Me.lblRuleTimerNextOccurrence = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdTimerConfiguration = New C1.Win.C1Input.C1Button()
        Me.chkEnabledTimedRuleWanted = New System.Windows.Forms.CheckBox()
        Me.cmdCancel = New C1.Win.C1Input.C1Button()
        Me.cmdOk = New C1.Win.C1Input.C1Button()
        Me.grpDates = New System.Windows.Forms.GroupBox()
        Me.cmdClearLastUsed = New C1.Win.C1Input.C1Button()
        Me.txtDateLastUsed = New C1.Win.C1Input.C1TextBox()
        Me.txtDateLastModified = New C1.Win.C1Input.C1TextBox()
        Me.txtDateCreated = New C1.Win.C1Input.C1TextBox()
        Me.lblLastUsed = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.lblLastModified = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.lblDateCreated = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.lblRuleNameDescription = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtRuleName = New C1.Win.C1Input.C1TextBox()
        Me.chkEnabled = New System.Windows.Forms.CheckBox()
        Me.grpFoldersToMonitor = New System.Windows.Forms.GroupBox()
        Me.lstFolderName = New C1.Win.C1List.C1List()
        Me.cmdChooseMultiFolder = New C1.Win.C1Input.C1Button()
        Me.cmdChooseSingleFolder = New C1.Win.C1Input.C1Button()
        Me.grpFilterRules = New System.Windows.Forms.GroupBox()
        Me.C1SuperLabel4 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtFilterTo = New C1.Win.C1Input.C1TextBox()
        Me.txtFilterSender = New C1.Win.C1Input.C1TextBox()
        Me.txtFilterBody = New C1.Win.C1Input.C1TextBox()
        Me.txtFilterSubject = New C1.Win.C1Input.C1TextBox()
        Me.chkFilterTo = New System.Windows.Forms.CheckBox()
        Me.chkFilterSender = New System.Windows.Forms.CheckBox()
        Me.chkFilterBody = New System.Windows.Forms.CheckBox()
        Me.chkFilterSubject = New System.Windows.Forms.CheckBox()
        Me.optFilterOnlyThose = New System.Windows.Forms.RadioButton()
        Me.optFilterAllEmails = New System.Windows.Forms.RadioButton()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpPDFFileOptionsSaveAsFormat = New System.Windows.Forms.GroupBox()
        Me.lblPDFOptionsPDFAppliesToTIF = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkPDFFileOptionsSaveAsTIFWanted = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsSaveAsPDFWanted = New System.Windows.Forms.CheckBox()
        Me.grpPDFFileOptionsWhatToSaveAsPDF = New System.Windows.Forms.GroupBox()
        Me.chkPromptBeforeFolderSaveWanted = New System.Windows.Forms.CheckBox()
        Me.AttachmentsPDF = New System.Windows.Forms.GroupBox()
        Me.chkPromptBeforeSaveAttachmentsWanted = New System.Windows.Forms.CheckBox()
        Me.C1Label2 = New C1.Win.C1Input.C1Label()
        Me.cmdPDFFileOptionsAttachmentsSaveFolder = New C1.Win.C1Input.C1Button()
        Me.txtPDFFileOptionsSaveAttachmentsFolder = New C1.Win.C1Input.C1TextBox()
        Me.lblPDFFileOptionsIncludeEmailWithAttachments = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboPDFFileOptionsIncludeEmailPosition = New C1.Win.C1List.C1Combo()
        Me.chkPDFFileOptionsIncludeEmailWithAttachments = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsSaveAttachmentsWanted = New System.Windows.Forms.CheckBox()
        Me.C1Label1 = New C1.Win.C1Input.C1Label()
        Me.cmdPDFFileOptionsSaveFolder = New C1.Win.C1Input.C1Button()
        Me.txtPDFFileOptionsSaveFolder = New C1.Win.C1Input.C1TextBox()
        Me.grpArchivePDFs = New System.Windows.Forms.GroupBox()
        Me.chkPromptBeforeSavePortfolioWanted = New System.Windows.Forms.CheckBox()
        Me.cmdPDFFileOptionsMonolithicFileWanted = New C1.Win.C1Input.C1Button()
        Me.txtPDFFileOptionsMonothicFileName = New C1.Win.C1Input.C1TextBox()
        Me.chkPDFFileOptionsMonolithicFileWanted = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsPortfolioWanted = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsSaveAllAsOneWanted = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsSaveEmailWanted = New System.Windows.Forms.CheckBox()
        Me.grpPDFFileOptionsSaveOptions = New System.Windows.Forms.GroupBox()
        Me.cmdPDFFileOptionsFolderOptions = New C1.Win.C1Input.C1Button()
        Me.cmdPDFFileOptionsRenameOptions = New C1.Win.C1Input.C1Button()
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsAutomaticFoldersWanted = New System.Windows.Forms.CheckBox()
        Me.chkPDFFileOptionsAutomaticRenameWanted = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage3 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpEmailSettingsEmailOptions = New System.Windows.Forms.GroupBox()
        Me.lblEmailSettingsPDFVersion = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboEmailSettingsPDFVersion = New C1.Win.C1List.C1Combo()
        Me.lblEmailSettingsCompressionLevel = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboEmailSettingsCompressionLevel = New C1.Win.C1List.C1Combo()
        Me.optEmailSettingsPaperSizeA4 = New System.Windows.Forms.RadioButton()
        Me.optEmailSettingsPaperSizeLetter = New System.Windows.Forms.RadioButton()
        Me.chkEmailSettingsIncludeHeaderWanted = New System.Windows.Forms.CheckBox()
        Me.cboEmailSettingsHeaderStyle = New C1.Win.C1List.C1Combo()
        Me.lblEmailSettingsEmailOptionsInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboEmailSettingsPageNumbersAlignment = New C1.Win.C1List.C1Combo()
        Me.lblEmailSettingsPageNumbersInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboEmailSettingsPageNumberPosition = New C1.Win.C1List.C1Combo()
        Me.chkEmailSettingsPageNumbersWanted = New System.Windows.Forms.CheckBox()
        Me.chkEmailSettingsIncludeAccountNameWanted = New System.Windows.Forms.CheckBox()
        Me.C1DockingTabPage4 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpPortfolioSettingsPortfolioOptions = New System.Windows.Forms.GroupBox()
        Me.cmdPortfolioSettingsChooseFile = New C1.Win.C1Input.C1Button()
        Me.lblPortfolioSettingsInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtPortfolioSettingsPassword = New System.Windows.Forms.TextBox()
        Me.lblPortfolioSettingsPassword = New System.Windows.Forms.Label()
        Me.cboPortfolioSettingsPDFPortfolioLayout = New C1.Win.C1List.C1Combo()
        Me.lblPortfolioSettingsPDFPortfolioLayout = New System.Windows.Forms.Label()
        Me.txtPortfolioSettingsPDFPortfolioFileName = New System.Windows.Forms.TextBox()
        Me.lblPortfolioSettingsPDFPortfolioFilename = New System.Windows.Forms.Label()
        Me.C1DockingTabPage5 = New C1.Win.C1Command.C1DockingTabPage()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.chkIncrementBates = New System.Windows.Forms.CheckBox()
        Me.txtBates = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.C1SuperLabel7 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1SuperLabel6 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtActionsWatermarkFooterCustomText2 = New C1.Win.C1Input.C1TextBox()
        Me.txtActionsWatermarkFooterCustomText1 = New C1.Win.C1Input.C1TextBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripBtnFont = New System.Windows.Forms.ToolStripButton()
        Me.cboActionsWatermarkFooterFont = New System.Windows.Forms.ToolStripComboBox()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.cboActionsWatermarkFooterFontSize = New System.Windows.Forms.ToolStripComboBox()
        Me.chkdActionsWatermarkFooterFontBold = New System.Windows.Forms.ToolStripButton()
        Me.chkActionsWatermarkFooterFontItalic = New System.Windows.Forms.ToolStripButton()
        Me.C1SuperLabel5 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1SuperLabel3 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1SuperLabel2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1SuperLabel1 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboActionsWatermarkFooterRight = New C1.Win.C1List.C1Combo()
        Me.cboActionsWatermarkFooterCenter = New C1.Win.C1List.C1Combo()
        Me.cboActionsWatermarkFooterLeft = New C1.Win.C1List.C1Combo()
        Me.chkActionsWatermarkFooterWanted = New System.Windows.Forms.CheckBox()
        Me.grpActions = New System.Windows.Forms.GroupBox()
        Me.grpActionsExecuteProgram = New System.Windows.Forms.GroupBox()
        Me.cmdActionsExecuteBuiltInFolder = New C1.Win.C1Input.C1Button()
        Me.cmdActionsExecuteCustom = New C1.Win.C1Input.C1Button()
        Me.optActionsExecuteBuiltIn = New System.Windows.Forms.RadioButton()
        Me.optActionsExecuteCustom = New System.Windows.Forms.RadioButton()
        Me.txtActionsExecuteBuiltInFolder = New C1.Win.C1Input.C1TextBox()
        Me.cboActionsExecuteBuiltInCommand = New C1.Win.C1List.C1Combo()
        Me.txtActionsExecuteCustom = New C1.Win.C1Input.C1TextBox()
        Me.chkActionsExecuteProgramWanted = New System.Windows.Forms.CheckBox()
        Me.cboActionsAutoPrintProRules = New C1.Win.C1List.C1Combo()
        Me.chkActionsPrintWanted = New System.Windows.Forms.CheckBox()
        Me.cmdActionsMoveToFolder = New C1.Win.C1Input.C1Button()
        Me.txtActionsMoveToFolder = New C1.Win.C1Input.C1TextBox()
        Me.chkActionsMoveToFolderWanted = New System.Windows.Forms.CheckBox()
        Me.optActionsPostProcessMarkAsUnread = New System.Windows.Forms.RadioButton()
        Me.optActionsPostProcessMarkAsRead = New System.Windows.Forms.RadioButton()
        Me.lblActionsAfterProcessing = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.chkActionsCategoryFailureWanted = New System.Windows.Forms.CheckBox()
        Me.chkActionsCategorySuccessfulWanted = New System.Windows.Forms.CheckBox()
        Me.lblActionsCategoryFailureInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboActionsCategoryFailure = New C1.Win.C1List.C1Combo()
        Me.lblActionsCategoriesSuccessfulInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cboActionsCategoriesSuccessful = New C1.Win.C1List.C1Combo()
        Me.lblActionsInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1DockingTabPage6 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpExceptions = New System.Windows.Forms.GroupBox()
        Me.cmdExceptionsChooseFolder = New C1.Win.C1Input.C1Button()
        Me.chkExceptionsIncludeFailedAttachmentsWanted = New System.Windows.Forms.CheckBox()
        Me.txtExceptionsMoveFolder = New C1.Win.C1Input.C1TextBox()
        Me.chkExceptionsMoveWanted = New System.Windows.Forms.CheckBox()
        Me.lblExceptionsInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FontDialog = New System.Windows.Forms.FontDialog()
        Me.C1DockingTabPage7 = New C1.Win.C1Command.C1DockingTabPage()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkCustomActionsDebuggingWanted = New System.Windows.Forms.CheckBox()
        Me.C1SuperLabel13 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtCustomActionsInsertClaimURL = New C1.Win.C1Input.C1TextBox()
        Me.chkCustomActionsWanted = New System.Windows.Forms.CheckBox()
        Me.C1SuperLabel12 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtCustomActionsSystemID = New C1.Win.C1Input.C1TextBox()
        Me.C1SuperLabel11 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtCustomActionsErrorEmailAddress = New C1.Win.C1Input.C1TextBox()
        Me.C1SuperLabel10 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtCustomActionsPassword = New C1.Win.C1Input.C1TextBox()
        Me.C1SuperLabel9 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtCustomActionsUserID = New C1.Win.C1Input.C1TextBox()
        Me.C1SuperLabel8 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.txtCustomActionsURL = New C1.Win.C1Input.C1TextBox()
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vsIndexTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.grpTimedRule.SuspendLayout()
        CType(Me.cmdTimerConfiguration, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdOk, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpDates.SuspendLayout()
        CType(Me.cmdClearLastUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateLastUsed, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateLastModified, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtDateCreated, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtRuleName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFoldersToMonitor.SuspendLayout()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdChooseMultiFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdChooseSingleFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpFilterRules.SuspendLayout()
        CType(Me.txtFilterTo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilterSender, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilterBody, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtFilterSubject, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.grpPDFFileOptionsSaveAsFormat.SuspendLayout()
        Me.grpPDFFileOptionsWhatToSaveAsPDF.SuspendLayout()
        Me.AttachmentsPDF.SuspendLayout()
        CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPDFFileOptionsAttachmentsSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPDFFileOptionsSaveAttachmentsFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPDFFileOptionsIncludeEmailPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPDFFileOptionsSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPDFFileOptionsSaveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpArchivePDFs.SuspendLayout()
        CType(Me.cmdPDFFileOptionsMonolithicFileWanted, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtPDFFileOptionsMonothicFileName, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPDFFileOptionsSaveOptions.SuspendLayout()
        CType(Me.cmdPDFFileOptionsFolderOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdPDFFileOptionsRenameOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage3.SuspendLayout()
        Me.grpEmailSettingsEmailOptions.SuspendLayout()
        CType(Me.cboEmailSettingsPDFVersion, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEmailSettingsCompressionLevel, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEmailSettingsHeaderStyle, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEmailSettingsPageNumbersAlignment, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboEmailSettingsPageNumberPosition, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage4.SuspendLayout()
        Me.grpPortfolioSettingsPortfolioOptions.SuspendLayout()
        CType(Me.cmdPortfolioSettingsChooseFile, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboPortfolioSettingsPDFPortfolioLayout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage5.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.txtActionsWatermarkFooterCustomText2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActionsWatermarkFooterCustomText1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ToolStrip1.SuspendLayout()
        CType(Me.cboActionsWatermarkFooterRight, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboActionsWatermarkFooterCenter, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboActionsWatermarkFooterLeft, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpActions.SuspendLayout()
        Me.grpActionsExecuteProgram.SuspendLayout()
        CType(Me.cmdActionsExecuteBuiltInFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdActionsExecuteCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActionsExecuteBuiltInFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboActionsExecuteBuiltInCommand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActionsExecuteCustom, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboActionsAutoPrintProRules, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdActionsMoveToFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtActionsMoveToFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboActionsCategoryFailure, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cboActionsCategoriesSuccessful, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage6.SuspendLayout()
        Me.grpExceptions.SuspendLayout()
        CType(Me.cmdExceptionsChooseFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtExceptionsMoveFolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage7.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.txtCustomActionsInsertClaimURL, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomActionsSystemID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomActionsErrorEmailAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomActionsPassword, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomActionsUserID, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.txtCustomActionsURL, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'vsIndexTab1
        '
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage3)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage4)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage5)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage6)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage7)
        Me.vsIndexTab1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.vsIndexTab1.Location = New System.Drawing.Point(0, 0)
        Me.vsIndexTab1.Name = "vsIndexTab1"
        Me.vsIndexTab1.SelectedIndex = 6
        Me.vsIndexTab1.Size = New System.Drawing.Size(623, 608)
        Me.vsIndexTab1.TabIndex = 2
        Me.vsIndexTab1.TabsSpacing = 5
        Me.vsIndexTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.vsIndexTab1.TabTextAlignment = System.Drawing.StringAlignment.Near
        Me.vsIndexTab1.VisualStyle = C1.Win.C1Command.VisualStyle.Custom
        Me.vsIndexTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.C1DockingTabPage1.Controls.Add(Me.grpTimedRule)
        Me.C1DockingTabPage1.Controls.Add(Me.cmdCancel)
        Me.C1DockingTabPage1.Controls.Add(Me.cmdOk)
        Me.C1DockingTabPage1.Controls.Add(Me.grpDates)
        Me.C1DockingTabPage1.Controls.Add(Me.lblRuleNameDescription)
        Me.C1DockingTabPage1.Controls.Add(Me.txtRuleName)
        Me.C1DockingTabPage1.Controls.Add(Me.chkEnabled)
        Me.C1DockingTabPage1.Controls.Add(Me.grpFoldersToMonitor)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "&General"
        '
        'grpTimedRule
        '
        Me.grpTimedRule.Controls.Add(Me.lblRuleTimerNextOccurrence)
        Me.grpTimedRule.Controls.Add(Me.cmdTimerConfiguration)
        Me.grpTimedRule.Controls.Add(Me.chkEnabledTimedRuleWanted)
        Me.grpTimedRule.Location = New System.Drawing.Point(15, 459)
        Me.grpTimedRule.Name = "grpTimedRule"
        Me.grpTimedRule.Size = New System.Drawing.Size(595, 54)
        Me.grpTimedRule.TabIndex = 13
        Me.grpTimedRule.TabStop = False
        Me.grpTimedRule.Text = "Timed Rule"
        '
        'lblRuleTimerNextOccurrence
        '
        Me.lblRuleTimerNextOccurrence.AutoSize = True
        Me.lblRuleTimerNextOccurrence.Location = New System.Drawing.Point(135, 19)
        Me.lblRuleTimerNextOccurrence.Name = "lblRuleTimerNextOccurrence"
        Me.lblRuleTimerNextOccurrence.Size = New System.Drawing.Size(60, 19)
        Me.lblRuleTimerNextOccurrence.TabIndex = 4
        Me.lblRuleTimerNextOccurrence.TabStop = False
        Me.lblRuleTimerNextOccurrence.Text = "Next Timer:"
        Me.lblRuleTimerNextOccurrence.UseMnemonic = True
        '
        'cmdTimerConfiguration
        '
        Me.cmdTimerConfiguration.Location = New System.Drawing.Point(459, 14)
        Me.cmdTimerConfiguration.Name = "cmdTimerConfiguration"
        Me.cmdTimerConfiguration.Size = New System.Drawing.Size(129, 24)
        Me.cmdTimerConfiguration.TabIndex = 2
        Me.cmdTimerConfiguration.Text = "Schedule"
        Me.ToolTip1.SetToolTip(Me.cmdTimerConfiguration, "Sets time schedule for rule.")
        Me.cmdTimerConfiguration.UseVisualStyleBackColor = True
        Me.cmdTimerConfiguration.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'chkEnabledTimedRuleWanted
        '
        Me.chkEnabledTimedRuleWanted.AutoSize = True
        Me.chkEnabledTimedRuleWanted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnabledTimedRuleWanted.Location = New System.Drawing.Point(8, 19)
        Me.chkEnabledTimedRuleWanted.Name = "chkEnabledTimedRuleWanted"
        Me.chkEnabledTimedRuleWanted.Size = New System.Drawing.Size(65, 17)
        Me.chkEnabledTimedRuleWanted.TabIndex = 1
        Me.chkEnabledTimedRuleWanted.Text = "Enabled"
        Me.ToolTip1.SetToolTip(Me.chkEnabledTimedRuleWanted, "Enable Rule")
        Me.chkEnabledTimedRuleWanted.UseVisualStyleBackColor = True
        '
        'cmdCancel
        '
        Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdCancel.Location = New System.Drawing.Point(458, 551)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(129, 26)
        Me.cmdCancel.TabIndex = 12
        Me.cmdCancel.Text = "&Cancel"
        Me.cmdCancel.UseVisualStyleBackColor = True
        Me.cmdCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(317, 551)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(129, 26)
        Me.cmdOk.TabIndex = 11
        Me.cmdOk.Text = "&OK"
        Me.ToolTip1.SetToolTip(Me.cmdOk, "Save rule")
        Me.cmdOk.UseVisualStyleBackColor = True
        Me.cmdOk.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'grpDates
        '
        Me.grpDates.Controls.Add(Me.cmdClearLastUsed)
        Me.grpDates.Controls.Add(Me.txtDateLastUsed)
        Me.grpDates.Controls.Add(Me.txtDateLastModified)
        Me.grpDates.Controls.Add(Me.txtDateCreated)
        Me.grpDates.Controls.Add(Me.lblLastUsed)
        Me.grpDates.Controls.Add(Me.lblLastModified)
        Me.grpDates.Controls.Add(Me.lblDateCreated)
        Me.grpDates.Location = New System.Drawing.Point(316, 15)
        Me.grpDates.Name = "grpDates"
        Me.grpDates.Size = New System.Drawing.Size(293, 100)
        Me.grpDates.TabIndex = 10
        Me.grpDates.TabStop = False
        Me.grpDates.Text = "Dates"
        Me.ToolTip1.SetToolTip(Me.grpDates, "Rule Date Infomation")
        '
        'cmdClearLastUsed
        '
        Me.cmdClearLastUsed.Location = New System.Drawing.Point(241, 66)
        Me.cmdClearLastUsed.Name = "cmdClearLastUsed"
        Me.cmdClearLastUsed.Size = New System.Drawing.Size(46, 20)
        Me.cmdClearLastUsed.TabIndex = 66
        Me.cmdClearLastUsed.Text = "Clear"
        Me.ToolTip1.SetToolTip(Me.cmdClearLastUsed, "Clears Last Used to run rule on all emails in folders.")
        Me.cmdClearLastUsed.UseVisualStyleBackColor = True
        Me.cmdClearLastUsed.VisualStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        Me.cmdClearLastUsed.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtDateLastUsed
        '
        Me.txtDateLastUsed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateLastUsed.Location = New System.Drawing.Point(83, 68)
        Me.txtDateLastUsed.Name = "txtDateLastUsed"
        Me.txtDateLastUsed.ReadOnly = True
        Me.txtDateLastUsed.Size = New System.Drawing.Size(152, 18)
        Me.txtDateLastUsed.TabIndex = 15
        Me.txtDateLastUsed.TabStop = False
        Me.txtDateLastUsed.Tag = Nothing
        Me.txtDateLastUsed.TextDetached = True
        '
        'txtDateLastModified
        '
        Me.txtDateLastModified.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateLastModified.Location = New System.Drawing.Point(83, 46)
        Me.txtDateLastModified.Name = "txtDateLastModified"
        Me.txtDateLastModified.ReadOnly = True
        Me.txtDateLastModified.Size = New System.Drawing.Size(152, 18)
        Me.txtDateLastModified.TabIndex = 14
        Me.txtDateLastModified.TabStop = False
        Me.txtDateLastModified.Tag = Nothing
        Me.txtDateLastModified.TextDetached = True
        '
        'txtDateCreated
        '
        Me.txtDateCreated.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtDateCreated.Location = New System.Drawing.Point(83, 24)
        Me.txtDateCreated.Name = "txtDateCreated"
        Me.txtDateCreated.ReadOnly = True
        Me.txtDateCreated.Size = New System.Drawing.Size(152, 18)
        Me.txtDateCreated.TabIndex = 13
        Me.txtDateCreated.TabStop = False
        Me.txtDateCreated.Tag = Nothing
        Me.txtDateCreated.TextDetached = True
        '
        'lblLastUsed
        '
        Me.lblLastUsed.AutoSize = True
        Me.lblLastUsed.Location = New System.Drawing.Point(12, 68)
        Me.lblLastUsed.Name = "lblLastUsed"
        Me.lblLastUsed.Size = New System.Drawing.Size(57, 19)
        Me.lblLastUsed.TabIndex = 12
        Me.lblLastUsed.TabStop = False
        Me.lblLastUsed.Text = "Last Used:"
        Me.lblLastUsed.UseMnemonic = True
        '
        'lblLastModified
        '
        Me.lblLastModified.AutoSize = True
        Me.lblLastModified.Location = New System.Drawing.Point(11, 46)
        Me.lblLastModified.Name = "lblLastModified"
        Me.lblLastModified.Size = New System.Drawing.Size(72, 19)
        Me.lblLastModified.TabIndex = 11
        Me.lblLastModified.TabStop = False
        Me.lblLastModified.Text = "Last Modified:"
        Me.lblLastModified.UseMnemonic = True
        '
        'lblDateCreated
        '
        Me.lblDateCreated.AutoSize = True
        Me.lblDateCreated.Location = New System.Drawing.Point(11, 23)
        Me.lblDateCreated.Name = "lblDateCreated"
        Me.lblDateCreated.Size = New System.Drawing.Size(72, 19)
        Me.lblDateCreated.TabIndex = 10
        Me.lblDateCreated.TabStop = False
        Me.lblDateCreated.Text = "Date Created:"
        Me.lblDateCreated.UseMnemonic = True
        '
        'lblRuleNameDescription
        '
        Me.lblRuleNameDescription.AutoSize = True
        Me.lblRuleNameDescription.Location = New System.Drawing.Point(14, 31)
        Me.lblRuleNameDescription.Name = "lblRuleNameDescription"
        Me.lblRuleNameDescription.Size = New System.Drawing.Size(120, 19)
        Me.lblRuleNameDescription.TabIndex = 3
        Me.lblRuleNameDescription.TabStop = False
        Me.lblRuleNameDescription.Text = "Rule Name/Description:"
        Me.lblRuleNameDescription.UseMnemonic = True
        '
        'txtRuleName
        '
        Me.txtRuleName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtRuleName.Location = New System.Drawing.Point(15, 51)
        Me.txtRuleName.Name = "txtRuleName"
        Me.txtRuleName.Size = New System.Drawing.Size(292, 18)
        Me.txtRuleName.TabIndex = 1
        Me.txtRuleName.Tag = Nothing
        Me.txtRuleName.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtRuleName, "Rule name")
        '
        'chkEnabled
        '
        Me.chkEnabled.AutoSize = True
        Me.chkEnabled.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkEnabled.Location = New System.Drawing.Point(17, 15)
        Me.chkEnabled.Name = "chkEnabled"
        Me.chkEnabled.Size = New System.Drawing.Size(65, 17)
        Me.chkEnabled.TabIndex = 0
        Me.chkEnabled.Text = "Enabled"
        Me.ToolTip1.SetToolTip(Me.chkEnabled, "Enable Rule")
        Me.chkEnabled.UseVisualStyleBackColor = True
        '
        'grpFoldersToMonitor
        '
        Me.grpFoldersToMonitor.AutoSize = True
        Me.grpFoldersToMonitor.Controls.Add(Me.lstFolderName)
        Me.grpFoldersToMonitor.Controls.Add(Me.cmdChooseMultiFolder)
        Me.grpFoldersToMonitor.Controls.Add(Me.cmdChooseSingleFolder)
        Me.grpFoldersToMonitor.Controls.Add(Me.grpFilterRules)
        Me.grpFoldersToMonitor.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFoldersToMonitor.Location = New System.Drawing.Point(11, 112)
        Me.grpFoldersToMonitor.Name = "grpFoldersToMonitor"
        Me.grpFoldersToMonitor.Size = New System.Drawing.Size(598, 341)
        Me.grpFoldersToMonitor.TabIndex = 4
        Me.grpFoldersToMonitor.TabStop = False
        Me.grpFoldersToMonitor.Text = "Incoming Email Folders To Watch"
        Me.ToolTip1.SetToolTip(Me.grpFoldersToMonitor, "The Outlook folders that will be monitored for incoming emails" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " that w" & _
                "ill be converted automatically." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        '
        'lstFolderName
        '
        Me.lstFolderName.Caption = "Outlook Folders"
        Me.lstFolderName.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.lstFolderName.DeadAreaBackColor = System.Drawing.SystemColors.ControlDark
        Me.lstFolderName.Images.Add(CType(resources.GetObject("lstFolderName.Images"), System.Drawing.Image))
        Me.lstFolderName.Location = New System.Drawing.Point(12, 16)
        Me.lstFolderName.MatchEntryTimeout = CType(2000, Long)
        Me.lstFolderName.Name = "lstFolderName"
        Me.lstFolderName.PreviewInfo.Location = New System.Drawing.Point(0, 0)
        Me.lstFolderName.PreviewInfo.Size = New System.Drawing.Size(0, 0)
        Me.lstFolderName.PreviewInfo.ZoomFactor = 75.0R
        Me.lstFolderName.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.lstFolderName.Size = New System.Drawing.Size(402, 93)
        Me.lstFolderName.TabIndex = 2
        Me.lstFolderName.TabStop = False
        Me.lstFolderName.Text = "C1List1"
        Me.ToolTip1.SetToolTip(Me.lstFolderName, "The Outlook folders that will be monitored for incoming emails" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & " that wil" & _
                "l be converted automatically.")
        Me.lstFolderName.PropBag = resources.GetString("lstFolderName.PropBag")
        '
        'cmdChooseMultiFolder
        '
        Me.cmdChooseMultiFolder.Location = New System.Drawing.Point(424, 51)
        Me.cmdChooseMultiFolder.Name = "cmdChooseMultiFolder"
        Me.cmdChooseMultiFolder.Size = New System.Drawing.Size(129, 24)
        Me.cmdChooseMultiFolder.TabIndex = 1
        Me.cmdChooseMultiFolder.Text = "Choose Multi Folder..."
        Me.ToolTip1.SetToolTip(Me.cmdChooseMultiFolder, "Allows you to choose multiple outlook folders.")
        Me.cmdChooseMultiFolder.UseVisualStyleBackColor = True
        Me.cmdChooseMultiFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdChooseSingleFolder
        '
        Me.cmdChooseSingleFolder.Location = New System.Drawing.Point(424, 21)
        Me.cmdChooseSingleFolder.Name = "cmdChooseSingleFolder"
        Me.cmdChooseSingleFolder.Size = New System.Drawing.Size(129, 24)
        Me.cmdChooseSingleFolder.TabIndex = 0
        Me.cmdChooseSingleFolder.Text = "Choose Folder..."
        Me.ToolTip1.SetToolTip(Me.cmdChooseSingleFolder, "Allows you to choose one outlook folder.")
        Me.cmdChooseSingleFolder.UseVisualStyleBackColor = True
        Me.cmdChooseSingleFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'grpFilterRules
        '
        Me.grpFilterRules.AutoSize = True
        Me.grpFilterRules.Controls.Add(Me.C1SuperLabel4)
        Me.grpFilterRules.Controls.Add(Me.txtFilterTo)
        Me.grpFilterRules.Controls.Add(Me.txtFilterSender)
        Me.grpFilterRules.Controls.Add(Me.txtFilterBody)
        Me.grpFilterRules.Controls.Add(Me.txtFilterSubject)
        Me.grpFilterRules.Controls.Add(Me.chkFilterTo)
        Me.grpFilterRules.Controls.Add(Me.chkFilterSender)
        Me.grpFilterRules.Controls.Add(Me.chkFilterBody)
        Me.grpFilterRules.Controls.Add(Me.chkFilterSubject)
        Me.grpFilterRules.Controls.Add(Me.optFilterOnlyThose)
        Me.grpFilterRules.Controls.Add(Me.optFilterAllEmails)
        Me.grpFilterRules.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.grpFilterRules.Location = New System.Drawing.Point(12, 115)
        Me.grpFilterRules.Name = "grpFilterRules"
        Me.grpFilterRules.Size = New System.Drawing.Size(580, 207)
        Me.grpFilterRules.TabIndex = 5
        Me.grpFilterRules.TabStop = False
        Me.grpFilterRules.Text = "Filter Rules"
        Me.ToolTip1.SetToolTip(Me.grpFilterRules, "The ""Filtering Rules"" frame allows you to choose to Save All Emails," & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "or save only those that" & _
                " match the criteria you specify.")
        '
        'C1SuperLabel4
        '
        Me.C1SuperLabel4.Location = New System.Drawing.Point(16, 156)
        Me.C1SuperLabel4.Margin = New System.Windows.Forms.Padding(3, 3, 3, 0)
        Me.C1SuperLabel4.Name = "C1SuperLabel4"
        Me.C1SuperLabel4.Size = New System.Drawing.Size(539, 35)
        Me.C1SuperLabel4.TabIndex = 38
        Me.C1SuperLabel4.TabStop = False
        Me.C1SuperLabel4.Text = "Note: Wildcard characters * and ? are accepted use quotes for exact match.<br>" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & Global.Microsoft.VisualBasic.ChrW(10) & "These options are ANDed together - to form an OR" & _
            " condition, create a separate rule."
        Me.C1SuperLabel4.UseMnemonic = True
        '
        'txtFilterTo
        '
        Me.txtFilterTo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterTo.Location = New System.Drawing.Point(146, 121)
        Me.txtFilterTo.Name = "txtFilterTo"
        Me.txtFilterTo.Size = New System.Drawing.Size(393, 18)
        Me.txtFilterTo.TabIndex = 9
        Me.txtFilterTo.Tag = Nothing
        Me.txtFilterTo.TextDetached = True
        '
        'txtFilterSender
        '
        Me.txtFilterSender.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterSender.Location = New System.Drawing.Point(146, 99)
        Me.txtFilterSender.Name = "txtFilterSender"
        Me.txtFilterSender.Size = New System.Drawing.Size(393, 18)
        Me.txtFilterSender.TabIndex = 7
        Me.txtFilterSender.Tag = Nothing
        Me.txtFilterSender.TextDetached = True
        '
        'txtFilterBody
        '
        Me.txtFilterBody.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterBody.Location = New System.Drawing.Point(146, 77)
        Me.txtFilterBody.Name = "txtFilterBody"
        Me.txtFilterBody.Size = New System.Drawing.Size(393, 18)
        Me.txtFilterBody.TabIndex = 5
        Me.txtFilterBody.Tag = Nothing
        Me.txtFilterBody.TextDetached = True
        '
        'txtFilterSubject
        '
        Me.txtFilterSubject.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtFilterSubject.Location = New System.Drawing.Point(146, 55)
        Me.txtFilterSubject.Name = "txtFilterSubject"
        Me.txtFilterSubject.Size = New System.Drawing.Size(393, 18)
        Me.txtFilterSubject.TabIndex = 3
        Me.txtFilterSubject.Tag = Nothing
        Me.txtFilterSubject.TextDetached = True
        '
        'chkFilterTo
        '
        Me.chkFilterTo.AutoSize = True
        Me.chkFilterTo.Location = New System.Drawing.Point(22, 120)
        Me.chkFilterTo.Name = "chkFilterTo"
        Me.chkFilterTo.Size = New System.Drawing.Size(105, 17)
        Me.chkFilterTo.TabIndex = 8
        Me.chkFilterTo.Text = "If ""To"" Contains:"
        Me.ToolTip1.SetToolTip(Me.chkFilterTo, "Use To Filter which accept wildcard characters")
        Me.chkFilterTo.UseVisualStyleBackColor = True
        '
        'chkFilterSender
        '
        Me.chkFilterSender.AutoSize = True
        Me.chkFilterSender.Location = New System.Drawing.Point(22, 98)
        Me.chkFilterSender.Name = "chkFilterSender"
        Me.chkFilterSender.Size = New System.Drawing.Size(115, 17)
        Me.chkFilterSender.TabIndex = 6
        Me.chkFilterSender.Text = "If ""From"" Contains:"
        Me.ToolTip1.SetToolTip(Me.chkFilterSender, "Use From Filter which accept wildcard characters")
        Me.chkFilterSender.UseVisualStyleBackColor = True
        '
        'chkFilterBody
        '
        Me.chkFilterBody.AutoSize = True
        Me.chkFilterBody.Location = New System.Drawing.Point(22, 76)
        Me.chkFilterBody.Name = "chkFilterBody"
        Me.chkFilterBody.Size = New System.Drawing.Size(106, 17)
        Me.chkFilterBody.TabIndex = 4
        Me.chkFilterBody.Text = "If Body Contains:"
        Me.ToolTip1.SetToolTip(Me.chkFilterBody, "Use Body Filter which accept wildcard characters")
        Me.chkFilterBody.UseVisualStyleBackColor = True
        '
        'chkFilterSubject
        '
        Me.chkFilterSubject.AutoSize = True
        Me.chkFilterSubject.Location = New System.Drawing.Point(22, 54)
        Me.chkFilterSubject.Name = "chkFilterSubject"
        Me.chkFilterSubject.Size = New System.Drawing.Size(118, 17)
        Me.chkFilterSubject.TabIndex = 2
        Me.chkFilterSubject.Text = "If Subject Contains:"
        Me.ToolTip1.SetToolTip(Me.chkFilterSubject, "Use Subject Filter which accept wildcard characters")
        Me.chkFilterSubject.UseVisualStyleBackColor = True
        '
        'optFilterOnlyThose
        '
        Me.optFilterOnlyThose.AutoSize = True
        Me.optFilterOnlyThose.Location = New System.Drawing.Point(16, 34)
        Me.optFilterOnlyThose.Name = "optFilterOnlyThose"
        Me.optFilterOnlyThose.Size = New System.Drawing.Size(163, 17)
        Me.optFilterOnlyThose.TabIndex = 1
        Me.optFilterOnlyThose.TabStop = True
        Me.optFilterOnlyThose.Text = "Only those which match filter:"
        Me.ToolTip1.SetToolTip(Me.optFilterOnlyThose, "Convert filter emails")
        Me.optFilterOnlyThose.UseVisualStyleBackColor = True
        '
        'optFilterAllEmails
        '
        Me.optFilterAllEmails.AutoSize = True
        Me.optFilterAllEmails.Location = New System.Drawing.Point(16, 16)
        Me.optFilterAllEmails.Name = "optFilterAllEmails"
        Me.optFilterAllEmails.Size = New System.Drawing.Size(69, 17)
        Me.optFilterAllEmails.TabIndex = 0
        Me.optFilterAllEmails.TabStop = True
        Me.optFilterAllEmails.Text = "All Emails"
        Me.ToolTip1.SetToolTip(Me.optFilterAllEmails, "Convert all incoming emails")
        Me.optFilterAllEmails.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.grpPDFFileOptionsSaveAsFormat)
        Me.C1DockingTabPage2.Controls.Add(Me.grpPDFFileOptionsWhatToSaveAsPDF)
        Me.C1DockingTabPage2.Controls.Add(Me.grpPDFFileOptionsSaveOptions)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "&PDF File Options"
        '
        'grpPDFFileOptionsSaveAsFormat
        '
        Me.grpPDFFileOptionsSaveAsFormat.Controls.Add(Me.lblPDFOptionsPDFAppliesToTIF)
        Me.grpPDFFileOptionsSaveAsFormat.Controls.Add(Me.chkPDFFileOptionsSaveAsTIFWanted)
        Me.grpPDFFileOptionsSaveAsFormat.Controls.Add(Me.chkPDFFileOptionsSaveAsPDFWanted)
        Me.grpPDFFileOptionsSaveAsFormat.Location = New System.Drawing.Point(6, 488)
        Me.grpPDFFileOptionsSaveAsFormat.Name = "grpPDFFileOptionsSaveAsFormat"
        Me.grpPDFFileOptionsSaveAsFormat.Size = New System.Drawing.Size(604, 69)
        Me.grpPDFFileOptionsSaveAsFormat.TabIndex = 15
        Me.grpPDFFileOptionsSaveAsFormat.TabStop = False
        Me.grpPDFFileOptionsSaveAsFormat.Text = "Save As Format"
        Me.grpPDFFileOptionsSaveAsFormat.Visible = False
        '
        'lblPDFOptionsPDFAppliesToTIF
        '
        Me.lblPDFOptionsPDFAppliesToTIF.AutoSize = True
        Me.lblPDFOptionsPDFAppliesToTIF.Location = New System.Drawing.Point(18, 42)
        Me.lblPDFOptionsPDFAppliesToTIF.Name = "lblPDFOptionsPDFAppliesToTIF"
        Me.lblPDFOptionsPDFAppliesToTIF.Size = New System.Drawing.Size(466, 19)
        Me.lblPDFOptionsPDFAppliesToTIF.TabIndex = 10
        Me.lblPDFOptionsPDFAppliesToTIF.TabStop = False
        Me.lblPDFOptionsPDFAppliesToTIF.Text = "Note: If the Save as TIF option is selected, all options and references to PDF wi" & _
            "ll also apply to TIF"
        Me.lblPDFOptionsPDFAppliesToTIF.UseMnemonic = True
        '
        'chkPDFFileOptionsSaveAsTIFWanted
        '
        Me.chkPDFFileOptionsSaveAsTIFWanted.AutoSize = True
        Me.chkPDFFileOptionsSaveAsTIFWanted.Location = New System.Drawing.Point(200, 19)
        Me.chkPDFFileOptionsSaveAsTIFWanted.Name = "chkPDFFileOptionsSaveAsTIFWanted"
        Me.chkPDFFileOptionsSaveAsTIFWanted.Size = New System.Drawing.Size(84, 17)
        Me.chkPDFFileOptionsSaveAsTIFWanted.TabIndex = 2
        Me.chkPDFFileOptionsSaveAsTIFWanted.Text = "Save as TIF"
        Me.chkPDFFileOptionsSaveAsTIFWanted.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsSaveAsPDFWanted
        '
        Me.chkPDFFileOptionsSaveAsPDFWanted.AutoSize = True
        Me.chkPDFFileOptionsSaveAsPDFWanted.Location = New System.Drawing.Point(40, 19)
        Me.chkPDFFileOptionsSaveAsPDFWanted.Name = "chkPDFFileOptionsSaveAsPDFWanted"
        Me.chkPDFFileOptionsSaveAsPDFWanted.Size = New System.Drawing.Size(89, 17)
        Me.chkPDFFileOptionsSaveAsPDFWanted.TabIndex = 1
        Me.chkPDFFileOptionsSaveAsPDFWanted.Text = "Save as PDF"
        Me.chkPDFFileOptionsSaveAsPDFWanted.UseVisualStyleBackColor = True
        '
        'grpPDFFileOptionsWhatToSaveAsPDF
        '
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.chkPromptBeforeFolderSaveWanted)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.AttachmentsPDF)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.C1Label1)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.cmdPDFFileOptionsSaveFolder)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.txtPDFFileOptionsSaveFolder)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.grpArchivePDFs)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.chkPDFFileOptionsSaveAllAsOneWanted)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Controls.Add(Me.chkPDFFileOptionsSaveEmailWanted)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Location = New System.Drawing.Point(6, 10)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Name = "grpPDFFileOptionsWhatToSaveAsPDF"
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Size = New System.Drawing.Size(604, 360)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.TabIndex = 14
        Me.grpPDFFileOptionsWhatToSaveAsPDF.TabStop = False
        Me.grpPDFFileOptionsWhatToSaveAsPDF.Text = "Save As PDF"
        '
        'chkPromptBeforeFolderSaveWanted
        '
        Me.chkPromptBeforeFolderSaveWanted.AutoSize = True
        Me.chkPromptBeforeFolderSaveWanted.ForeColor = System.Drawing.Color.Black
        Me.chkPromptBeforeFolderSaveWanted.Location = New System.Drawing.Point(20, 90)
        Me.chkPromptBeforeFolderSaveWanted.Name = "chkPromptBeforeFolderSaveWanted"
        Me.chkPromptBeforeFolderSaveWanted.Size = New System.Drawing.Size(275, 17)
        Me.chkPromptBeforeFolderSaveWanted.TabIndex = 25
        Me.chkPromptBeforeFolderSaveWanted.Text = "Prompt for save location when saving a email to PDF"
        Me.ToolTip1.SetToolTip(Me.chkPromptBeforeFolderSaveWanted, "If this is check you will get a prompt for save location and name before the PDF " & _
                "is saved." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkPromptBeforeFolderSaveWanted.UseVisualStyleBackColor = True
        '
        'AttachmentsPDF
        '
        Me.AttachmentsPDF.Controls.Add(Me.chkPromptBeforeSaveAttachmentsWanted)
        Me.AttachmentsPDF.Controls.Add(Me.C1Label2)
        Me.AttachmentsPDF.Controls.Add(Me.cmdPDFFileOptionsAttachmentsSaveFolder)
        Me.AttachmentsPDF.Controls.Add(Me.txtPDFFileOptionsSaveAttachmentsFolder)
        Me.AttachmentsPDF.Controls.Add(Me.lblPDFFileOptionsIncludeEmailWithAttachments)
        Me.AttachmentsPDF.Controls.Add(Me.cboPDFFileOptionsIncludeEmailPosition)
        Me.AttachmentsPDF.Controls.Add(Me.chkPDFFileOptionsIncludeEmailWithAttachments)
        Me.AttachmentsPDF.Controls.Add(Me.chkPDFFileOptionsSaveAttachmentsWanted)
        Me.AttachmentsPDF.Location = New System.Drawing.Point(8, 113)
        Me.AttachmentsPDF.Name = "AttachmentsPDF"
        Me.AttachmentsPDF.Size = New System.Drawing.Size(593, 129)
        Me.AttachmentsPDF.TabIndex = 24
        Me.AttachmentsPDF.TabStop = False
        Me.AttachmentsPDF.Text = "Attachments PDF's"
        '
        'chkPromptBeforeSaveAttachmentsWanted
        '
        Me.chkPromptBeforeSaveAttachmentsWanted.AutoSize = True
        Me.chkPromptBeforeSaveAttachmentsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkPromptBeforeSaveAttachmentsWanted.Location = New System.Drawing.Point(12, 104)
        Me.chkPromptBeforeSaveAttachmentsWanted.Name = "chkPromptBeforeSaveAttachmentsWanted"
        Me.chkPromptBeforeSaveAttachmentsWanted.Size = New System.Drawing.Size(320, 17)
        Me.chkPromptBeforeSaveAttachmentsWanted.TabIndex = 27
        Me.chkPromptBeforeSaveAttachmentsWanted.Text = "Prompt for save folder location when saving email attachments"
        Me.ToolTip1.SetToolTip(Me.chkPromptBeforeSaveAttachmentsWanted, "If this is check you will get a prompt for atachement location before attachment " & _
                "PDF's are saved." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkPromptBeforeSaveAttachmentsWanted.UseVisualStyleBackColor = True
        '
        'C1Label2
        '
        Me.C1Label2.AutoSize = True
        Me.C1Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.C1Label2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1Label2.ForeColor = System.Drawing.Color.Black
        Me.C1Label2.Location = New System.Drawing.Point(11, 18)
        Me.C1Label2.Name = "C1Label2"
        Me.C1Label2.Size = New System.Drawing.Size(147, 13)
        Me.C1Label2.TabIndex = 26
        Me.C1Label2.Tag = Nothing
        Me.C1Label2.Text = "PDF Attachments Folder Path"
        Me.C1Label2.TextDetached = True
        Me.C1Label2.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdPDFFileOptionsAttachmentsSaveFolder
        '
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.Location = New System.Drawing.Point(515, 34)
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.Name = "cmdPDFFileOptionsAttachmentsSaveFolder"
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.Size = New System.Drawing.Size(67, 24)
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.TabIndex = 25
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.Text = "Browse..."
        Me.ToolTip1.SetToolTip(Me.cmdPDFFileOptionsAttachmentsSaveFolder, "Browse system directory")
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.UseVisualStyleBackColor = True
        Me.cmdPDFFileOptionsAttachmentsSaveFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtPDFFileOptionsSaveAttachmentsFolder
        '
        Me.txtPDFFileOptionsSaveAttachmentsFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtPDFFileOptionsSaveAttachmentsFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPDFFileOptionsSaveAttachmentsFolder.Location = New System.Drawing.Point(13, 38)
        Me.txtPDFFileOptionsSaveAttachmentsFolder.Name = "txtPDFFileOptionsSaveAttachmentsFolder"
        Me.txtPDFFileOptionsSaveAttachmentsFolder.Size = New System.Drawing.Size(496, 18)
        Me.txtPDFFileOptionsSaveAttachmentsFolder.TabIndex = 24
        Me.txtPDFFileOptionsSaveAttachmentsFolder.Tag = Nothing
        Me.txtPDFFileOptionsSaveAttachmentsFolder.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtPDFFileOptionsSaveAttachmentsFolder, "Where to save attachmet PDF(s) folder")
        '
        'lblPDFFileOptionsIncludeEmailWithAttachments
        '
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.ForeColor = System.Drawing.Color.Black
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.Location = New System.Drawing.Point(285, 80)
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.Name = "lblPDFFileOptionsIncludeEmailWithAttachments"
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.Size = New System.Drawing.Size(86, 20)
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.TabIndex = 19
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.Text = "the attachment"
        Me.lblPDFFileOptionsIncludeEmailWithAttachments.UseMnemonic = True
        '
        'cboPDFFileOptionsIncludeEmailPosition
        '
        Me.cboPDFFileOptionsIncludeEmailPosition.AutoSelect = True
        Me.cboPDFFileOptionsIncludeEmailPosition.Caption = ""
        Me.cboPDFFileOptionsIncludeEmailPosition.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboPDFFileOptionsIncludeEmailPosition.ColumnHeaders = False
        Me.cboPDFFileOptionsIncludeEmailPosition.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboPDFFileOptionsIncludeEmailPosition.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboPDFFileOptionsIncludeEmailPosition.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboPDFFileOptionsIncludeEmailPosition.Images.Add(CType(resources.GetObject("cboPDFFileOptionsIncludeEmailPosition.Images"), System.Drawing.Image))
        Me.cboPDFFileOptionsIncludeEmailPosition.LimitToList = True
        Me.cboPDFFileOptionsIncludeEmailPosition.Location = New System.Drawing.Point(204, 80)
        Me.cboPDFFileOptionsIncludeEmailPosition.MatchEntryTimeout = CType(2000, Long)
        Me.cboPDFFileOptionsIncludeEmailPosition.MaxDropDownItems = CType(5, Short)
        Me.cboPDFFileOptionsIncludeEmailPosition.MaxLength = 32767
        Me.cboPDFFileOptionsIncludeEmailPosition.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboPDFFileOptionsIncludeEmailPosition.Name = "cboPDFFileOptionsIncludeEmailPosition"
        Me.cboPDFFileOptionsIncludeEmailPosition.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboPDFFileOptionsIncludeEmailPosition.Size = New System.Drawing.Size(73, 21)
        Me.cboPDFFileOptionsIncludeEmailPosition.TabIndex = 18
        Me.cboPDFFileOptionsIncludeEmailPosition.Text = "before"
        Me.ToolTip1.SetToolTip(Me.cboPDFFileOptionsIncludeEmailPosition, "Select email before/after the attachment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.cboPDFFileOptionsIncludeEmailPosition.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboPDFFileOptionsIncludeEmailPosition.PropBag = resources.GetString("cboPDFFileOptionsIncludeEmailPosition.PropBag")
        '
        'chkPDFFileOptionsIncludeEmailWithAttachments
        '
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.AutoSize = True
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.Location = New System.Drawing.Point(27, 82)
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.Name = "chkPDFFileOptionsIncludeEmailWithAttachments"
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.Size = New System.Drawing.Size(175, 17)
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.TabIndex = 17
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.Text = "Also include a copy of the email"
        Me.ToolTip1.SetToolTip(Me.chkPDFFileOptionsIncludeEmailWithAttachments, "When checked Also include a copy of the email before/after the attachment" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkPDFFileOptionsIncludeEmailWithAttachments.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsSaveAttachmentsWanted
        '
        Me.chkPDFFileOptionsSaveAttachmentsWanted.AutoSize = True
        Me.chkPDFFileOptionsSaveAttachmentsWanted.Location = New System.Drawing.Point(13, 62)
        Me.chkPDFFileOptionsSaveAttachmentsWanted.Name = "chkPDFFileOptionsSaveAttachmentsWanted"
        Me.chkPDFFileOptionsSaveAttachmentsWanted.Size = New System.Drawing.Size(207, 17)
        Me.chkPDFFileOptionsSaveAttachmentsWanted.TabIndex = 16
        Me.chkPDFFileOptionsSaveAttachmentsWanted.Text = "Save attachments into their own PDFs"
        Me.ToolTip1.SetToolTip(Me.chkPDFFileOptionsSaveAttachmentsWanted, "When checked creates a PDF which will contain the attachments from an email." & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkPDFFileOptionsSaveAttachmentsWanted.UseVisualStyleBackColor = True
        '
        'C1Label1
        '
        Me.C1Label1.AutoSize = True
        Me.C1Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(242, Byte), Integer), CType(CType(251, Byte), Integer))
        Me.C1Label1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.C1Label1.ForeColor = System.Drawing.Color.Black
        Me.C1Label1.Location = New System.Drawing.Point(18, 18)
        Me.C1Label1.Name = "C1Label1"
        Me.C1Label1.Size = New System.Drawing.Size(85, 13)
        Me.C1Label1.TabIndex = 23
        Me.C1Label1.Tag = Nothing
        Me.C1Label1.Text = "PDF Folder Path"
        Me.C1Label1.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.C1Label1, "Where to save the PDF(s)")
        Me.C1Label1.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdPDFFileOptionsSaveFolder
        '
        Me.cmdPDFFileOptionsSaveFolder.Location = New System.Drawing.Point(522, 33)
        Me.cmdPDFFileOptionsSaveFolder.Name = "cmdPDFFileOptionsSaveFolder"
        Me.cmdPDFFileOptionsSaveFolder.Size = New System.Drawing.Size(67, 24)
        Me.cmdPDFFileOptionsSaveFolder.TabIndex = 18
        Me.cmdPDFFileOptionsSaveFolder.Text = "Browse..."
        Me.ToolTip1.SetToolTip(Me.cmdPDFFileOptionsSaveFolder, "Browse system directory")
        Me.cmdPDFFileOptionsSaveFolder.UseVisualStyleBackColor = True
        Me.cmdPDFFileOptionsSaveFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtPDFFileOptionsSaveFolder
        '
        Me.txtPDFFileOptionsSaveFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtPDFFileOptionsSaveFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPDFFileOptionsSaveFolder.Location = New System.Drawing.Point(20, 37)
        Me.txtPDFFileOptionsSaveFolder.Name = "txtPDFFileOptionsSaveFolder"
        Me.txtPDFFileOptionsSaveFolder.Size = New System.Drawing.Size(496, 18)
        Me.txtPDFFileOptionsSaveFolder.TabIndex = 17
        Me.txtPDFFileOptionsSaveFolder.Tag = Nothing
        Me.txtPDFFileOptionsSaveFolder.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtPDFFileOptionsSaveFolder, "Where to save the PDF(s)")
        '
        'grpArchivePDFs
        '
        Me.grpArchivePDFs.Controls.Add(Me.chkPromptBeforeSavePortfolioWanted)
        Me.grpArchivePDFs.Controls.Add(Me.cmdPDFFileOptionsMonolithicFileWanted)
        Me.grpArchivePDFs.Controls.Add(Me.txtPDFFileOptionsMonothicFileName)
        Me.grpArchivePDFs.Controls.Add(Me.chkPDFFileOptionsMonolithicFileWanted)
        Me.grpArchivePDFs.Controls.Add(Me.chkPDFFileOptionsPortfolioWanted)
        Me.grpArchivePDFs.Location = New System.Drawing.Point(8, 248)
        Me.grpArchivePDFs.Name = "grpArchivePDFs"
        Me.grpArchivePDFs.Size = New System.Drawing.Size(592, 104)
        Me.grpArchivePDFs.TabIndex = 16
        Me.grpArchivePDFs.TabStop = False
        Me.grpArchivePDFs.Text = "Archive PDFs"
        '
        'chkPromptBeforeSavePortfolioWanted
        '
        Me.chkPromptBeforeSavePortfolioWanted.AutoSize = True
        Me.chkPromptBeforeSavePortfolioWanted.ForeColor = System.Drawing.Color.Black
        Me.chkPromptBeforeSavePortfolioWanted.Location = New System.Drawing.Point(33, 81)
        Me.chkPromptBeforeSavePortfolioWanted.Name = "chkPromptBeforeSavePortfolioWanted"
        Me.chkPromptBeforeSavePortfolioWanted.Size = New System.Drawing.Size(289, 17)
        Me.chkPromptBeforeSavePortfolioWanted.TabIndex = 34
        Me.chkPromptBeforeSavePortfolioWanted.Text = "Prompt for save location when saving to a Portfolio PDF"
        Me.ToolTip1.SetToolTip(Me.chkPromptBeforeSavePortfolioWanted, "If this is check you will get a prompt for PDF Archive location and file name PDF" & _
                " is added to archive.")
        Me.chkPromptBeforeSavePortfolioWanted.UseVisualStyleBackColor = True
        '
        'cmdPDFFileOptionsMonolithicFileWanted
        '
        Me.cmdPDFFileOptionsMonolithicFileWanted.Location = New System.Drawing.Point(514, 36)
        Me.cmdPDFFileOptionsMonolithicFileWanted.Name = "cmdPDFFileOptionsMonolithicFileWanted"
        Me.cmdPDFFileOptionsMonolithicFileWanted.Size = New System.Drawing.Size(67, 24)
        Me.cmdPDFFileOptionsMonolithicFileWanted.TabIndex = 33
        Me.cmdPDFFileOptionsMonolithicFileWanted.Text = "Browse..."
        Me.ToolTip1.SetToolTip(Me.cmdPDFFileOptionsMonolithicFileWanted, "Browse system directory")
        Me.cmdPDFFileOptionsMonolithicFileWanted.UseVisualStyleBackColor = True
        Me.cmdPDFFileOptionsMonolithicFileWanted.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtPDFFileOptionsMonothicFileName
        '
        Me.txtPDFFileOptionsMonothicFileName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtPDFFileOptionsMonothicFileName.Location = New System.Drawing.Point(33, 40)
        Me.txtPDFFileOptionsMonothicFileName.Name = "txtPDFFileOptionsMonothicFileName"
        Me.txtPDFFileOptionsMonothicFileName.Size = New System.Drawing.Size(476, 18)
        Me.txtPDFFileOptionsMonothicFileName.TabIndex = 32
        Me.txtPDFFileOptionsMonothicFileName.Tag = Nothing
        Me.txtPDFFileOptionsMonothicFileName.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtPDFFileOptionsMonothicFileName, "Where to save the Archive PDF")
        '
        'chkPDFFileOptionsMonolithicFileWanted
        '
        Me.chkPDFFileOptionsMonolithicFileWanted.AutoSize = True
        Me.chkPDFFileOptionsMonolithicFileWanted.Location = New System.Drawing.Point(12, 19)
        Me.chkPDFFileOptionsMonolithicFileWanted.Name = "chkPDFFileOptionsMonolithicFileWanted"
        Me.chkPDFFileOptionsMonolithicFileWanted.Size = New System.Drawing.Size(293, 17)
        Me.chkPDFFileOptionsMonolithicFileWanted.TabIndex = 31
        Me.chkPDFFileOptionsMonolithicFileWanted.Text = "Save emails and attachments into a single large PDF file:"
        Me.chkPDFFileOptionsMonolithicFileWanted.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsPortfolioWanted
        '
        Me.chkPDFFileOptionsPortfolioWanted.AutoSize = True
        Me.chkPDFFileOptionsPortfolioWanted.Location = New System.Drawing.Point(12, 63)
        Me.chkPDFFileOptionsPortfolioWanted.Name = "chkPDFFileOptionsPortfolioWanted"
        Me.chkPDFFileOptionsPortfolioWanted.Size = New System.Drawing.Size(490, 17)
        Me.chkPDFFileOptionsPortfolioWanted.TabIndex = 29
        Me.chkPDFFileOptionsPortfolioWanted.Text = "After generating the PDFs, save them into the Portfolio designated in the PDF Port" & _
            "folio Settings tab"
        Me.chkPDFFileOptionsPortfolioWanted.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsSaveAllAsOneWanted
        '
        Me.chkPDFFileOptionsSaveAllAsOneWanted.AutoSize = True
        Me.chkPDFFileOptionsSaveAllAsOneWanted.Location = New System.Drawing.Point(20, 58)
        Me.chkPDFFileOptionsSaveAllAsOneWanted.Name = "chkPDFFileOptionsSaveAllAsOneWanted"
        Me.chkPDFFileOptionsSaveAllAsOneWanted.Size = New System.Drawing.Size(323, 17)
        Me.chkPDFFileOptionsSaveAllAsOneWanted.TabIndex = 4
        Me.chkPDFFileOptionsSaveAllAsOneWanted.Text = "Save emails and attachments into PDFs, one PDF file per email"
        Me.ToolTip1.SetToolTip(Me.chkPDFFileOptionsSaveAllAsOneWanted, "When checked will save all attachments, along with the original email, into one P" & _
                "DF. " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10))
        Me.chkPDFFileOptionsSaveAllAsOneWanted.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsSaveEmailWanted
        '
        Me.chkPDFFileOptionsSaveEmailWanted.AutoSize = True
        Me.chkPDFFileOptionsSaveEmailWanted.Location = New System.Drawing.Point(20, 74)
        Me.chkPDFFileOptionsSaveEmailWanted.Name = "chkPDFFileOptionsSaveEmailWanted"
        Me.chkPDFFileOptionsSaveEmailWanted.Size = New System.Drawing.Size(176, 17)
        Me.chkPDFFileOptionsSaveEmailWanted.TabIndex = 0
        Me.chkPDFFileOptionsSaveEmailWanted.Text = "Save the email into its own PDF"
        Me.ToolTip1.SetToolTip(Me.chkPDFFileOptionsSaveEmailWanted, "When checked will create a separate PDF for the email, apart from any attachments" & _
                ".")
        Me.chkPDFFileOptionsSaveEmailWanted.UseVisualStyleBackColor = True
        '
        'grpPDFFileOptionsSaveOptions
        '
        Me.grpPDFFileOptionsSaveOptions.Controls.Add(Me.cmdPDFFileOptionsFolderOptions)
        Me.grpPDFFileOptionsSaveOptions.Controls.Add(Me.cmdPDFFileOptionsRenameOptions)
        Me.grpPDFFileOptionsSaveOptions.Controls.Add(Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted)
        Me.grpPDFFileOptionsSaveOptions.Controls.Add(Me.chkPDFFileOptionsAutomaticFoldersWanted)
        Me.grpPDFFileOptionsSaveOptions.Controls.Add(Me.chkPDFFileOptionsAutomaticRenameWanted)
        Me.grpPDFFileOptionsSaveOptions.ForeColor = System.Drawing.Color.Black
        Me.grpPDFFileOptionsSaveOptions.Location = New System.Drawing.Point(6, 376)
        Me.grpPDFFileOptionsSaveOptions.Name = "grpPDFFileOptionsSaveOptions"
        Me.grpPDFFileOptionsSaveOptions.Size = New System.Drawing.Size(604, 106)
        Me.grpPDFFileOptionsSaveOptions.TabIndex = 11
        Me.grpPDFFileOptionsSaveOptions.TabStop = False
        Me.grpPDFFileOptionsSaveOptions.Text = "Save Options"
        '
        'cmdPDFFileOptionsFolderOptions
        '
        Me.cmdPDFFileOptionsFolderOptions.Location = New System.Drawing.Point(261, 44)
        Me.cmdPDFFileOptionsFolderOptions.Name = "cmdPDFFileOptionsFolderOptions"
        Me.cmdPDFFileOptionsFolderOptions.Size = New System.Drawing.Size(129, 24)
        Me.cmdPDFFileOptionsFolderOptions.TabIndex = 52
        Me.cmdPDFFileOptionsFolderOptions.Text = "Folder Options..."
        Me.cmdPDFFileOptionsFolderOptions.UseVisualStyleBackColor = True
        Me.cmdPDFFileOptionsFolderOptions.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdPDFFileOptionsRenameOptions
        '
        Me.cmdPDFFileOptionsRenameOptions.Location = New System.Drawing.Point(261, 14)
        Me.cmdPDFFileOptionsRenameOptions.Name = "cmdPDFFileOptionsRenameOptions"
        Me.cmdPDFFileOptionsRenameOptions.Size = New System.Drawing.Size(129, 24)
        Me.cmdPDFFileOptionsRenameOptions.TabIndex = 51
        Me.cmdPDFFileOptionsRenameOptions.Text = "Rename Options..."
        Me.cmdPDFFileOptionsRenameOptions.UseVisualStyleBackColor = True
        Me.cmdPDFFileOptionsRenameOptions.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'chkPDFFileOptionsNativeAttachmentsAlwaysWanted
        '
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.AutoSize = True
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.Location = New System.Drawing.Point(21, 83)
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.Name = "chkPDFFileOptionsNativeAttachmentsAlwaysWanted"
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.Size = New System.Drawing.Size(479, 17)
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.TabIndex = 50
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.Text = "Always include attachments in their native format (do not transcribe the attachme" & _
            "nt into the PDF)"
        Me.chkPDFFileOptionsNativeAttachmentsAlwaysWanted.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsAutomaticFoldersWanted
        '
        Me.chkPDFFileOptionsAutomaticFoldersWanted.AutoSize = True
        Me.chkPDFFileOptionsAutomaticFoldersWanted.ForeColor = System.Drawing.Color.Black
        Me.chkPDFFileOptionsAutomaticFoldersWanted.Location = New System.Drawing.Point(20, 49)
        Me.chkPDFFileOptionsAutomaticFoldersWanted.Name = "chkPDFFileOptionsAutomaticFoldersWanted"
        Me.chkPDFFileOptionsAutomaticFoldersWanted.Size = New System.Drawing.Size(226, 17)
        Me.chkPDFFileOptionsAutomaticFoldersWanted.TabIndex = 2
        Me.chkPDFFileOptionsAutomaticFoldersWanted.Text = "Automatically create windows folders path:"
        Me.chkPDFFileOptionsAutomaticFoldersWanted.UseVisualStyleBackColor = True
        '
        'chkPDFFileOptionsAutomaticRenameWanted
        '
        Me.chkPDFFileOptionsAutomaticRenameWanted.AutoSize = True
        Me.chkPDFFileOptionsAutomaticRenameWanted.ForeColor = System.Drawing.Color.Black
        Me.chkPDFFileOptionsAutomaticRenameWanted.Location = New System.Drawing.Point(21, 19)
        Me.chkPDFFileOptionsAutomaticRenameWanted.Name = "chkPDFFileOptionsAutomaticRenameWanted"
        Me.chkPDFFileOptionsAutomaticRenameWanted.Size = New System.Drawing.Size(234, 17)
        Me.chkPDFFileOptionsAutomaticRenameWanted.TabIndex = 0
        Me.chkPDFFileOptionsAutomaticRenameWanted.Text = "Automatically rename the PDF when saving:"
        Me.chkPDFFileOptionsAutomaticRenameWanted.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage3
        '
        Me.C1DockingTabPage3.Controls.Add(Me.grpEmailSettingsEmailOptions)
        Me.C1DockingTabPage3.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage3.Name = "C1DockingTabPage3"
        Me.C1DockingTabPage3.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage3.TabIndex = 0
        Me.C1DockingTabPage3.Text = "&Email Settings"
        '
        'grpEmailSettingsEmailOptions
        '
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.lblEmailSettingsPDFVersion)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.cboEmailSettingsPDFVersion)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.lblEmailSettingsCompressionLevel)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.cboEmailSettingsCompressionLevel)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.optEmailSettingsPaperSizeA4)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.optEmailSettingsPaperSizeLetter)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.chkEmailSettingsIncludeHeaderWanted)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.cboEmailSettingsHeaderStyle)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.lblEmailSettingsEmailOptionsInstructions)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.cboEmailSettingsPageNumbersAlignment)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.lblEmailSettingsPageNumbersInstructions)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.cboEmailSettingsPageNumberPosition)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.chkEmailSettingsPageNumbersWanted)
        Me.grpEmailSettingsEmailOptions.Controls.Add(Me.chkEmailSettingsIncludeAccountNameWanted)
        Me.grpEmailSettingsEmailOptions.Location = New System.Drawing.Point(10, 10)
        Me.grpEmailSettingsEmailOptions.Name = "grpEmailSettingsEmailOptions"
        Me.grpEmailSettingsEmailOptions.Size = New System.Drawing.Size(564, 212)
        Me.grpEmailSettingsEmailOptions.TabIndex = 1
        Me.grpEmailSettingsEmailOptions.TabStop = False
        Me.grpEmailSettingsEmailOptions.Text = "Email Options"
        '
        'lblEmailSettingsPDFVersion
        '
        Me.lblEmailSettingsPDFVersion.ForeColor = System.Drawing.Color.Black
        Me.lblEmailSettingsPDFVersion.Location = New System.Drawing.Point(197, 169)
        Me.lblEmailSettingsPDFVersion.Name = "lblEmailSettingsPDFVersion"
        Me.lblEmailSettingsPDFVersion.Size = New System.Drawing.Size(100, 22)
        Me.lblEmailSettingsPDFVersion.TabIndex = 55
        Me.lblEmailSettingsPDFVersion.Text = "Use PDF standard:"
        Me.lblEmailSettingsPDFVersion.UseMnemonic = True
        '
        'cboEmailSettingsPDFVersion
        '
        Me.cboEmailSettingsPDFVersion.AutoSelect = True
        Me.cboEmailSettingsPDFVersion.Caption = ""
        Me.cboEmailSettingsPDFVersion.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboEmailSettingsPDFVersion.ColumnHeaders = False
        Me.cboEmailSettingsPDFVersion.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboEmailSettingsPDFVersion.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboEmailSettingsPDFVersion.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboEmailSettingsPDFVersion.Images.Add(CType(resources.GetObject("cboEmailSettingsPDFVersion.Images"), System.Drawing.Image))
        Me.cboEmailSettingsPDFVersion.LimitToList = True
        Me.cboEmailSettingsPDFVersion.Location = New System.Drawing.Point(302, 169)
        Me.cboEmailSettingsPDFVersion.MatchEntryTimeout = CType(2000, Long)
        Me.cboEmailSettingsPDFVersion.MaxDropDownItems = CType(5, Short)
        Me.cboEmailSettingsPDFVersion.MaxLength = 32767
        Me.cboEmailSettingsPDFVersion.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboEmailSettingsPDFVersion.Name = "cboEmailSettingsPDFVersion"
        Me.cboEmailSettingsPDFVersion.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboEmailSettingsPDFVersion.Size = New System.Drawing.Size(73, 21)
        Me.cboEmailSettingsPDFVersion.TabIndex = 54
        Me.cboEmailSettingsPDFVersion.Text = "Default"
        Me.cboEmailSettingsPDFVersion.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboEmailSettingsPDFVersion.PropBag = resources.GetString("cboEmailSettingsPDFVersion.PropBag")
        '
        'lblEmailSettingsCompressionLevel
        '
        Me.lblEmailSettingsCompressionLevel.ForeColor = System.Drawing.Color.Black
        Me.lblEmailSettingsCompressionLevel.Location = New System.Drawing.Point(11, 168)
        Me.lblEmailSettingsCompressionLevel.Name = "lblEmailSettingsCompressionLevel"
        Me.lblEmailSettingsCompressionLevel.Size = New System.Drawing.Size(100, 22)
        Me.lblEmailSettingsCompressionLevel.TabIndex = 53
        Me.lblEmailSettingsCompressionLevel.Text = "Compression level:"
        Me.lblEmailSettingsCompressionLevel.UseMnemonic = True
        '
        'cboEmailSettingsCompressionLevel
        '
        Me.cboEmailSettingsCompressionLevel.AutoSelect = True
        Me.cboEmailSettingsCompressionLevel.Caption = ""
        Me.cboEmailSettingsCompressionLevel.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboEmailSettingsCompressionLevel.ColumnHeaders = False
        Me.cboEmailSettingsCompressionLevel.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboEmailSettingsCompressionLevel.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboEmailSettingsCompressionLevel.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboEmailSettingsCompressionLevel.Images.Add(CType(resources.GetObject("cboEmailSettingsCompressionLevel.Images"), System.Drawing.Image))
        Me.cboEmailSettingsCompressionLevel.LimitToList = True
        Me.cboEmailSettingsCompressionLevel.Location = New System.Drawing.Point(111, 168)
        Me.cboEmailSettingsCompressionLevel.MatchEntryTimeout = CType(2000, Long)
        Me.cboEmailSettingsCompressionLevel.MaxDropDownItems = CType(5, Short)
        Me.cboEmailSettingsCompressionLevel.MaxLength = 32767
        Me.cboEmailSettingsCompressionLevel.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboEmailSettingsCompressionLevel.Name = "cboEmailSettingsCompressionLevel"
        Me.cboEmailSettingsCompressionLevel.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboEmailSettingsCompressionLevel.Size = New System.Drawing.Size(73, 21)
        Me.cboEmailSettingsCompressionLevel.TabIndex = 52
        Me.cboEmailSettingsCompressionLevel.Text = "Default"
        Me.cboEmailSettingsCompressionLevel.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboEmailSettingsCompressionLevel.PropBag = resources.GetString("cboEmailSettingsCompressionLevel.PropBag")
        '
        'optEmailSettingsPaperSizeA4
        '
        Me.optEmailSettingsPaperSizeA4.AutoSize = True
        Me.optEmailSettingsPaperSizeA4.Location = New System.Drawing.Point(235, 144)
        Me.optEmailSettingsPaperSizeA4.Name = "optEmailSettingsPaperSizeA4"
        Me.optEmailSettingsPaperSizeA4.Size = New System.Drawing.Size(165, 17)
        Me.optEmailSettingsPaperSizeA4.TabIndex = 51
        Me.optEmailSettingsPaperSizeA4.TabStop = True
        Me.optEmailSettingsPaperSizeA4.Text = "Generate A4 Size Email PDFs"
        Me.optEmailSettingsPaperSizeA4.UseVisualStyleBackColor = True
        '
        'optEmailSettingsPaperSizeLetter
        '
        Me.optEmailSettingsPaperSizeLetter.AutoSize = True
        Me.optEmailSettingsPaperSizeLetter.Location = New System.Drawing.Point(14, 144)
        Me.optEmailSettingsPaperSizeLetter.Name = "optEmailSettingsPaperSizeLetter"
        Me.optEmailSettingsPaperSizeLetter.Size = New System.Drawing.Size(197, 17)
        Me.optEmailSettingsPaperSizeLetter.TabIndex = 50
        Me.optEmailSettingsPaperSizeLetter.TabStop = True
        Me.optEmailSettingsPaperSizeLetter.Text = "Generate US Letter Size Email PDFs"
        Me.optEmailSettingsPaperSizeLetter.UseVisualStyleBackColor = True
        '
        'chkEmailSettingsIncludeHeaderWanted
        '
        Me.chkEmailSettingsIncludeHeaderWanted.Location = New System.Drawing.Point(12, 51)
        Me.chkEmailSettingsIncludeHeaderWanted.Name = "chkEmailSettingsIncludeHeaderWanted"
        Me.chkEmailSettingsIncludeHeaderWanted.Size = New System.Drawing.Size(309, 20)
        Me.chkEmailSettingsIncludeHeaderWanted.TabIndex = 48
        Me.chkEmailSettingsIncludeHeaderWanted.Text = "Include the header (From, To, Subject, Date) and print:"
        Me.chkEmailSettingsIncludeHeaderWanted.UseVisualStyleBackColor = True
        '
        'cboEmailSettingsHeaderStyle
        '
        Me.cboEmailSettingsHeaderStyle.AutoSelect = True
        Me.cboEmailSettingsHeaderStyle.Caption = ""
        Me.cboEmailSettingsHeaderStyle.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboEmailSettingsHeaderStyle.ColumnHeaders = False
        Me.cboEmailSettingsHeaderStyle.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboEmailSettingsHeaderStyle.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboEmailSettingsHeaderStyle.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboEmailSettingsHeaderStyle.ExtendRightColumn = True
        Me.cboEmailSettingsHeaderStyle.Images.Add(CType(resources.GetObject("cboEmailSettingsHeaderStyle.Images"), System.Drawing.Image))
        Me.cboEmailSettingsHeaderStyle.LimitToList = True
        Me.cboEmailSettingsHeaderStyle.Location = New System.Drawing.Point(331, 50)
        Me.cboEmailSettingsHeaderStyle.MatchEntryTimeout = CType(2000, Long)
        Me.cboEmailSettingsHeaderStyle.MaxDropDownItems = CType(5, Short)
        Me.cboEmailSettingsHeaderStyle.MaxLength = 32767
        Me.cboEmailSettingsHeaderStyle.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboEmailSettingsHeaderStyle.Name = "cboEmailSettingsHeaderStyle"
        Me.cboEmailSettingsHeaderStyle.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboEmailSettingsHeaderStyle.Size = New System.Drawing.Size(216, 21)
        Me.cboEmailSettingsHeaderStyle.TabIndex = 47
        Me.cboEmailSettingsHeaderStyle.Text = "recipient names only (Outlook default)"
        Me.cboEmailSettingsHeaderStyle.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboEmailSettingsHeaderStyle.PropBag = resources.GetString("cboEmailSettingsHeaderStyle.PropBag")
        '
        'lblEmailSettingsEmailOptionsInstructions
        '
        Me.lblEmailSettingsEmailOptionsInstructions.Location = New System.Drawing.Point(12, 18)
        Me.lblEmailSettingsEmailOptionsInstructions.Name = "lblEmailSettingsEmailOptionsInstructions"
        Me.lblEmailSettingsEmailOptionsInstructions.Size = New System.Drawing.Size(329, 21)
        Me.lblEmailSettingsEmailOptionsInstructions.TabIndex = 0
        Me.lblEmailSettingsEmailOptionsInstructions.TabStop = False
        Me.lblEmailSettingsEmailOptionsInstructions.Text = "These options are applied only when saving an email:"
        Me.lblEmailSettingsEmailOptionsInstructions.UseMnemonic = True
        '
        'cboEmailSettingsPageNumbersAlignment
        '
        Me.cboEmailSettingsPageNumbersAlignment.AutoSelect = True
        Me.cboEmailSettingsPageNumbersAlignment.Caption = ""
        Me.cboEmailSettingsPageNumbersAlignment.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboEmailSettingsPageNumbersAlignment.ColumnHeaders = False
        Me.cboEmailSettingsPageNumbersAlignment.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboEmailSettingsPageNumbersAlignment.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboEmailSettingsPageNumbersAlignment.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboEmailSettingsPageNumbersAlignment.ExtendRightColumn = True
        Me.cboEmailSettingsPageNumbersAlignment.Images.Add(CType(resources.GetObject("cboEmailSettingsPageNumbersAlignment.Images"), System.Drawing.Image))
        Me.cboEmailSettingsPageNumbersAlignment.LimitToList = True
        Me.cboEmailSettingsPageNumbersAlignment.Location = New System.Drawing.Point(264, 94)
        Me.cboEmailSettingsPageNumbersAlignment.MatchEntryTimeout = CType(2000, Long)
        Me.cboEmailSettingsPageNumbersAlignment.MaxDropDownItems = CType(5, Short)
        Me.cboEmailSettingsPageNumbersAlignment.MaxLength = 32767
        Me.cboEmailSettingsPageNumbersAlignment.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboEmailSettingsPageNumbersAlignment.Name = "cboEmailSettingsPageNumbersAlignment"
        Me.cboEmailSettingsPageNumbersAlignment.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboEmailSettingsPageNumbersAlignment.Size = New System.Drawing.Size(65, 21)
        Me.cboEmailSettingsPageNumbersAlignment.TabIndex = 24
        Me.cboEmailSettingsPageNumbersAlignment.Text = "Left"
        Me.cboEmailSettingsPageNumbersAlignment.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboEmailSettingsPageNumbersAlignment.PropBag = resources.GetString("cboEmailSettingsPageNumbersAlignment.PropBag")
        '
        'lblEmailSettingsPageNumbersInstructions
        '
        Me.lblEmailSettingsPageNumbersInstructions.AutoSize = True
        Me.lblEmailSettingsPageNumbersInstructions.Location = New System.Drawing.Point(42, 94)
        Me.lblEmailSettingsPageNumbersInstructions.Name = "lblEmailSettingsPageNumbersInstructions"
        Me.lblEmailSettingsPageNumbersInstructions.Size = New System.Drawing.Size(143, 19)
        Me.lblEmailSettingsPageNumbersInstructions.TabIndex = 3
        Me.lblEmailSettingsPageNumbersInstructions.TabStop = False
        Me.lblEmailSettingsPageNumbersInstructions.Text = "Add the page numbers to the"
        Me.lblEmailSettingsPageNumbersInstructions.UseMnemonic = True
        '
        'cboEmailSettingsPageNumberPosition
        '
        Me.cboEmailSettingsPageNumberPosition.AutoSelect = True
        Me.cboEmailSettingsPageNumberPosition.Caption = ""
        Me.cboEmailSettingsPageNumberPosition.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboEmailSettingsPageNumberPosition.ColumnHeaders = False
        Me.cboEmailSettingsPageNumberPosition.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboEmailSettingsPageNumberPosition.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboEmailSettingsPageNumberPosition.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboEmailSettingsPageNumberPosition.ExtendRightColumn = True
        Me.cboEmailSettingsPageNumberPosition.Images.Add(CType(resources.GetObject("cboEmailSettingsPageNumberPosition.Images"), System.Drawing.Image))
        Me.cboEmailSettingsPageNumberPosition.LimitToList = True
        Me.cboEmailSettingsPageNumberPosition.Location = New System.Drawing.Point(187, 94)
        Me.cboEmailSettingsPageNumberPosition.MatchEntryTimeout = CType(2000, Long)
        Me.cboEmailSettingsPageNumberPosition.MaxDropDownItems = CType(5, Short)
        Me.cboEmailSettingsPageNumberPosition.MaxLength = 32767
        Me.cboEmailSettingsPageNumberPosition.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboEmailSettingsPageNumberPosition.Name = "cboEmailSettingsPageNumberPosition"
        Me.cboEmailSettingsPageNumberPosition.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboEmailSettingsPageNumberPosition.Size = New System.Drawing.Size(65, 21)
        Me.cboEmailSettingsPageNumberPosition.TabIndex = 4
        Me.cboEmailSettingsPageNumberPosition.Text = "Bottom"
        Me.cboEmailSettingsPageNumberPosition.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboEmailSettingsPageNumberPosition.PropBag = resources.GetString("cboEmailSettingsPageNumberPosition.PropBag")
        '
        'chkEmailSettingsPageNumbersWanted
        '
        Me.chkEmailSettingsPageNumbersWanted.AutoSize = True
        Me.chkEmailSettingsPageNumbersWanted.Location = New System.Drawing.Point(12, 76)
        Me.chkEmailSettingsPageNumbersWanted.Name = "chkEmailSettingsPageNumbersWanted"
        Me.chkEmailSettingsPageNumbersWanted.Size = New System.Drawing.Size(194, 17)
        Me.chkEmailSettingsPageNumbersWanted.TabIndex = 2
        Me.chkEmailSettingsPageNumbersWanted.Text = "Add page numbers to printed emails"
        Me.chkEmailSettingsPageNumbersWanted.UseVisualStyleBackColor = True
        '
        'chkEmailSettingsIncludeAccountNameWanted
        '
        Me.chkEmailSettingsIncludeAccountNameWanted.AutoSize = True
        Me.chkEmailSettingsIncludeAccountNameWanted.Location = New System.Drawing.Point(12, 120)
        Me.chkEmailSettingsIncludeAccountNameWanted.Name = "chkEmailSettingsIncludeAccountNameWanted"
        Me.chkEmailSettingsIncludeAccountNameWanted.Size = New System.Drawing.Size(283, 17)
        Me.chkEmailSettingsIncludeAccountNameWanted.TabIndex = 6
        Me.chkEmailSettingsIncludeAccountNameWanted.Text = "Include the mailbox owner name at the top of the email"
        Me.chkEmailSettingsIncludeAccountNameWanted.UseVisualStyleBackColor = True
        '
        'C1DockingTabPage4
        '
        Me.C1DockingTabPage4.Controls.Add(Me.grpPortfolioSettingsPortfolioOptions)
        Me.C1DockingTabPage4.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage4.Name = "C1DockingTabPage4"
        Me.C1DockingTabPage4.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage4.TabIndex = 0
        Me.C1DockingTabPage4.Text = "PDF Portfolio &Settings"
        '
        'grpPortfolioSettingsPortfolioOptions
        '
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.cmdPortfolioSettingsChooseFile)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.lblPortfolioSettingsInstructions)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.txtPortfolioSettingsPassword)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.lblPortfolioSettingsPassword)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.cboPortfolioSettingsPDFPortfolioLayout)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.lblPortfolioSettingsPDFPortfolioLayout)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.txtPortfolioSettingsPDFPortfolioFileName)
        Me.grpPortfolioSettingsPortfolioOptions.Controls.Add(Me.lblPortfolioSettingsPDFPortfolioFilename)
        Me.grpPortfolioSettingsPortfolioOptions.Location = New System.Drawing.Point(10, 10)
        Me.grpPortfolioSettingsPortfolioOptions.Name = "grpPortfolioSettingsPortfolioOptions"
        Me.grpPortfolioSettingsPortfolioOptions.Size = New System.Drawing.Size(590, 225)
        Me.grpPortfolioSettingsPortfolioOptions.TabIndex = 19
        Me.grpPortfolioSettingsPortfolioOptions.TabStop = False
        Me.grpPortfolioSettingsPortfolioOptions.Text = "Portfolio Options"
        '
        'cmdPortfolioSettingsChooseFile
        '
        Me.cmdPortfolioSettingsChooseFile.Location = New System.Drawing.Point(498, 82)
        Me.cmdPortfolioSettingsChooseFile.Name = "cmdPortfolioSettingsChooseFile"
        Me.cmdPortfolioSettingsChooseFile.Size = New System.Drawing.Size(82, 24)
        Me.cmdPortfolioSettingsChooseFile.TabIndex = 27
        Me.cmdPortfolioSettingsChooseFile.Text = "Browse..."
        Me.ToolTip1.SetToolTip(Me.cmdPortfolioSettingsChooseFile, "Select system directory and file name.")
        Me.cmdPortfolioSettingsChooseFile.UseVisualStyleBackColor = True
        Me.cmdPortfolioSettingsChooseFile.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'lblPortfolioSettingsInstructions
        '
        Me.lblPortfolioSettingsInstructions.ForeColor = System.Drawing.Color.Black
        Me.lblPortfolioSettingsInstructions.Location = New System.Drawing.Point(9, 20)
        Me.lblPortfolioSettingsInstructions.Name = "lblPortfolioSettingsInstructions"
        Me.lblPortfolioSettingsInstructions.Size = New System.Drawing.Size(520, 49)
        Me.lblPortfolioSettingsInstructions.TabIndex = 26
        Me.lblPortfolioSettingsInstructions.Text = resources.GetString("lblPortfolioSettingsInstructions.Text")
        Me.lblPortfolioSettingsInstructions.UseMnemonic = True
        '
        'txtPortfolioSettingsPassword
        '
        Me.txtPortfolioSettingsPassword.AcceptsReturn = True
        Me.txtPortfolioSettingsPassword.BackColor = System.Drawing.SystemColors.Window
        Me.txtPortfolioSettingsPassword.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPortfolioSettingsPassword.Enabled = False
        Me.txtPortfolioSettingsPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortfolioSettingsPassword.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortfolioSettingsPassword.Location = New System.Drawing.Point(9, 173)
        Me.txtPortfolioSettingsPassword.MaxLength = 0
        Me.txtPortfolioSettingsPassword.Name = "txtPortfolioSettingsPassword"
        Me.txtPortfolioSettingsPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPortfolioSettingsPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortfolioSettingsPassword.Size = New System.Drawing.Size(428, 20)
        Me.txtPortfolioSettingsPassword.TabIndex = 23
        '
        'lblPortfolioSettingsPassword
        '
        Me.lblPortfolioSettingsPassword.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblPortfolioSettingsPassword.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortfolioSettingsPassword.Enabled = False
        Me.lblPortfolioSettingsPassword.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolioSettingsPassword.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortfolioSettingsPassword.Location = New System.Drawing.Point(9, 157)
        Me.lblPortfolioSettingsPassword.Name = "lblPortfolioSettingsPassword"
        Me.lblPortfolioSettingsPassword.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortfolioSettingsPassword.Size = New System.Drawing.Size(168, 13)
        Me.lblPortfolioSettingsPassword.TabIndex = 24
        Me.lblPortfolioSettingsPassword.Text = "Password (Optional):"
        '
        'cboPortfolioSettingsPDFPortfolioLayout
        '
        Me.cboPortfolioSettingsPDFPortfolioLayout.AutoSelect = True
        Me.cboPortfolioSettingsPDFPortfolioLayout.Caption = ""
        Me.cboPortfolioSettingsPDFPortfolioLayout.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboPortfolioSettingsPDFPortfolioLayout.ColumnHeaders = False
        Me.cboPortfolioSettingsPDFPortfolioLayout.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboPortfolioSettingsPDFPortfolioLayout.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboPortfolioSettingsPDFPortfolioLayout.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboPortfolioSettingsPDFPortfolioLayout.Images.Add(CType(resources.GetObject("cboPortfolioSettingsPDFPortfolioLayout.Images"), System.Drawing.Image))
        Me.cboPortfolioSettingsPDFPortfolioLayout.LimitToList = True
        Me.cboPortfolioSettingsPDFPortfolioLayout.Location = New System.Drawing.Point(9, 128)
        Me.cboPortfolioSettingsPDFPortfolioLayout.MatchEntryTimeout = CType(2000, Long)
        Me.cboPortfolioSettingsPDFPortfolioLayout.MaxDropDownItems = CType(5, Short)
        Me.cboPortfolioSettingsPDFPortfolioLayout.MaxLength = 32767
        Me.cboPortfolioSettingsPDFPortfolioLayout.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboPortfolioSettingsPDFPortfolioLayout.Name = "cboPortfolioSettingsPDFPortfolioLayout"
        Me.cboPortfolioSettingsPDFPortfolioLayout.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboPortfolioSettingsPDFPortfolioLayout.Size = New System.Drawing.Size(173, 21)
        Me.cboPortfolioSettingsPDFPortfolioLayout.TabIndex = 22
        Me.cboPortfolioSettingsPDFPortfolioLayout.Text = "Tile"
        Me.ToolTip1.SetToolTip(Me.cboPortfolioSettingsPDFPortfolioLayout, "Select the Portfolio layout style")
        Me.cboPortfolioSettingsPDFPortfolioLayout.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboPortfolioSettingsPDFPortfolioLayout.PropBag = resources.GetString("cboPortfolioSettingsPDFPortfolioLayout.PropBag")
        '
        'lblPortfolioSettingsPDFPortfolioLayout
        '
        Me.lblPortfolioSettingsPDFPortfolioLayout.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblPortfolioSettingsPDFPortfolioLayout.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortfolioSettingsPDFPortfolioLayout.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolioSettingsPDFPortfolioLayout.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortfolioSettingsPDFPortfolioLayout.Location = New System.Drawing.Point(9, 114)
        Me.lblPortfolioSettingsPDFPortfolioLayout.Name = "lblPortfolioSettingsPDFPortfolioLayout"
        Me.lblPortfolioSettingsPDFPortfolioLayout.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortfolioSettingsPDFPortfolioLayout.Size = New System.Drawing.Size(168, 13)
        Me.lblPortfolioSettingsPDFPortfolioLayout.TabIndex = 21
        Me.lblPortfolioSettingsPDFPortfolioLayout.Text = "PDF Layout Style:"
        '
        'txtPortfolioSettingsPDFPortfolioFileName
        '
        Me.txtPortfolioSettingsPDFPortfolioFileName.AcceptsReturn = True
        Me.txtPortfolioSettingsPDFPortfolioFileName.BackColor = System.Drawing.SystemColors.Window
        Me.txtPortfolioSettingsPDFPortfolioFileName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPortfolioSettingsPDFPortfolioFileName.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPortfolioSettingsPDFPortfolioFileName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPortfolioSettingsPDFPortfolioFileName.Location = New System.Drawing.Point(9, 85)
        Me.txtPortfolioSettingsPDFPortfolioFileName.MaxLength = 0
        Me.txtPortfolioSettingsPDFPortfolioFileName.Name = "txtPortfolioSettingsPDFPortfolioFileName"
        Me.txtPortfolioSettingsPDFPortfolioFileName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPortfolioSettingsPDFPortfolioFileName.Size = New System.Drawing.Size(483, 20)
        Me.txtPortfolioSettingsPDFPortfolioFileName.TabIndex = 18
        Me.txtPortfolioSettingsPDFPortfolioFileName.Text = "PDFPortfolio.pdf"
        '
        'lblPortfolioSettingsPDFPortfolioFilename
        '
        Me.lblPortfolioSettingsPDFPortfolioFilename.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.lblPortfolioSettingsPDFPortfolioFilename.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPortfolioSettingsPDFPortfolioFilename.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPortfolioSettingsPDFPortfolioFilename.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPortfolioSettingsPDFPortfolioFilename.Location = New System.Drawing.Point(9, 69)
        Me.lblPortfolioSettingsPDFPortfolioFilename.Name = "lblPortfolioSettingsPDFPortfolioFilename"
        Me.lblPortfolioSettingsPDFPortfolioFilename.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPortfolioSettingsPDFPortfolioFilename.Size = New System.Drawing.Size(168, 13)
        Me.lblPortfolioSettingsPDFPortfolioFilename.TabIndex = 19
        Me.lblPortfolioSettingsPDFPortfolioFilename.Text = "PDF Portfolio Path and Filename:"
        '
        'C1DockingTabPage5
        '
        Me.C1DockingTabPage5.Controls.Add(Me.GroupBox1)
        Me.C1DockingTabPage5.Controls.Add(Me.grpActions)
        Me.C1DockingTabPage5.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage5.Name = "C1DockingTabPage5"
        Me.C1DockingTabPage5.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage5.TabIndex = 4
        Me.C1DockingTabPage5.Text = "&Actions"
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.GroupBox5)
        Me.GroupBox1.Controls.Add(Me.C1SuperLabel7)
        Me.GroupBox1.Controls.Add(Me.C1SuperLabel6)
        Me.GroupBox1.Controls.Add(Me.txtActionsWatermarkFooterCustomText2)
        Me.GroupBox1.Controls.Add(Me.txtActionsWatermarkFooterCustomText1)
        Me.GroupBox1.Controls.Add(Me.ToolStrip1)
        Me.GroupBox1.Controls.Add(Me.C1SuperLabel5)
        Me.GroupBox1.Controls.Add(Me.C1SuperLabel3)
        Me.GroupBox1.Controls.Add(Me.C1SuperLabel2)
        Me.GroupBox1.Controls.Add(Me.C1SuperLabel1)
        Me.GroupBox1.Controls.Add(Me.cboActionsWatermarkFooterRight)
        Me.GroupBox1.Controls.Add(Me.cboActionsWatermarkFooterCenter)
        Me.GroupBox1.Controls.Add(Me.cboActionsWatermarkFooterLeft)
        Me.GroupBox1.Controls.Add(Me.chkActionsWatermarkFooterWanted)
        Me.GroupBox1.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.GroupBox1.Location = New System.Drawing.Point(10, 334)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(595, 224)
        Me.GroupBox1.TabIndex = 14
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Watermark Footer"
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.chkIncrementBates)
        Me.GroupBox5.Controls.Add(Me.txtBates)
        Me.GroupBox5.Controls.Add(Me.Label9)
        Me.GroupBox5.Location = New System.Drawing.Point(14, 162)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(495, 47)
        Me.GroupBox5.TabIndex = 37
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Bates Number"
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
        'txtBates
        '
        Me.txtBates.Location = New System.Drawing.Point(64, 19)
        Me.txtBates.Name = "txtBates"
        Me.txtBates.Size = New System.Drawing.Size(100, 20)
        Me.txtBates.TabIndex = 8
        Me.txtBates.Text = "00000001"
        Me.ToolTip1.SetToolTip(Me.txtBates, "This number will be incremented. Use leading zeros to set fix size. ")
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
        'C1SuperLabel7
        '
        Me.C1SuperLabel7.Location = New System.Drawing.Point(8, 136)
        Me.C1SuperLabel7.Name = "C1SuperLabel7"
        Me.C1SuperLabel7.Size = New System.Drawing.Size(86, 20)
        Me.C1SuperLabel7.TabIndex = 36
        Me.C1SuperLabel7.TabStop = False
        Me.C1SuperLabel7.Text = "Custom Text 2:"
        Me.C1SuperLabel7.UseMnemonic = True
        '
        'C1SuperLabel6
        '
        Me.C1SuperLabel6.Location = New System.Drawing.Point(9, 110)
        Me.C1SuperLabel6.Name = "C1SuperLabel6"
        Me.C1SuperLabel6.Size = New System.Drawing.Size(86, 20)
        Me.C1SuperLabel6.TabIndex = 35
        Me.C1SuperLabel6.TabStop = False
        Me.C1SuperLabel6.Text = "Custom Text 1:"
        Me.C1SuperLabel6.UseMnemonic = True
        '
        'txtActionsWatermarkFooterCustomText2
        '
        Me.txtActionsWatermarkFooterCustomText2.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtActionsWatermarkFooterCustomText2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActionsWatermarkFooterCustomText2.Location = New System.Drawing.Point(100, 138)
        Me.txtActionsWatermarkFooterCustomText2.Name = "txtActionsWatermarkFooterCustomText2"
        Me.txtActionsWatermarkFooterCustomText2.Size = New System.Drawing.Size(331, 18)
        Me.txtActionsWatermarkFooterCustomText2.TabIndex = 34
        Me.txtActionsWatermarkFooterCustomText2.Tag = Nothing
        Me.txtActionsWatermarkFooterCustomText2.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtActionsWatermarkFooterCustomText2, "Enter custom text for wartermark")
        '
        'txtActionsWatermarkFooterCustomText1
        '
        Me.txtActionsWatermarkFooterCustomText1.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtActionsWatermarkFooterCustomText1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActionsWatermarkFooterCustomText1.Location = New System.Drawing.Point(100, 110)
        Me.txtActionsWatermarkFooterCustomText1.Name = "txtActionsWatermarkFooterCustomText1"
        Me.txtActionsWatermarkFooterCustomText1.Size = New System.Drawing.Size(331, 18)
        Me.txtActionsWatermarkFooterCustomText1.TabIndex = 33
        Me.txtActionsWatermarkFooterCustomText1.Tag = Nothing
        Me.txtActionsWatermarkFooterCustomText1.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtActionsWatermarkFooterCustomText1, "Enter custom text for watermark")
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Dock = System.Windows.Forms.DockStyle.None
        Me.ToolStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Hidden
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripBtnFont, Me.cboActionsWatermarkFooterFont, Me.ToolStripSeparator1, Me.cboActionsWatermarkFooterFontSize, Me.chkdActionsWatermarkFooterFontBold, Me.chkActionsWatermarkFooterFontItalic})
        Me.ToolStrip1.Location = New System.Drawing.Point(129, 16)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(357, 25)
        Me.ToolStrip1.TabIndex = 32
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripBtnFont
        '
        Me.ToolStripBtnFont.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.ToolStripBtnFont.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripBtnFont.Name = "ToolStripBtnFont"
        Me.ToolStripBtnFont.Size = New System.Drawing.Size(23, 22)
        Me.ToolStripBtnFont.Text = "ToolStripButton1"
        Me.ToolStripBtnFont.ToolTipText = "Select Font"
        '
        'cboActionsWatermarkFooterFont
        '
        Me.cboActionsWatermarkFooterFont.BackColor = System.Drawing.SystemColors.Window
        Me.cboActionsWatermarkFooterFont.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboActionsWatermarkFooterFont.Items.AddRange(New Object() {"Arial", "Calibri", "Microsoft Sans Serif", "Times New Roman"})
        Me.cboActionsWatermarkFooterFont.Name = "cboActionsWatermarkFooterFont"
        Me.cboActionsWatermarkFooterFont.Size = New System.Drawing.Size(200, 25)
        Me.cboActionsWatermarkFooterFont.ToolTipText = "Seleted font name to be used."
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'cboActionsWatermarkFooterFontSize
        '
        Me.cboActionsWatermarkFooterFontSize.BackColor = System.Drawing.SystemColors.Window
        Me.cboActionsWatermarkFooterFontSize.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cboActionsWatermarkFooterFontSize.Items.AddRange(New Object() {"8", "10", "12", "14"})
        Me.cboActionsWatermarkFooterFontSize.Name = "cboActionsWatermarkFooterFontSize"
        Me.cboActionsWatermarkFooterFontSize.Size = New System.Drawing.Size(75, 25)
        Me.cboActionsWatermarkFooterFontSize.ToolTipText = "Seleted point size to be used."
        '
        'chkdActionsWatermarkFooterFontBold
        '
        Me.chkdActionsWatermarkFooterFontBold.CheckOnClick = True
        Me.chkdActionsWatermarkFooterFontBold.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.chkdActionsWatermarkFooterFontBold.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.chkdActionsWatermarkFooterFontBold.Name = "chkdActionsWatermarkFooterFontBold"
        Me.chkdActionsWatermarkFooterFontBold.Size = New System.Drawing.Size(23, 22)
        Me.chkdActionsWatermarkFooterFontBold.Text = "ToolStripButton2"
        Me.chkdActionsWatermarkFooterFontBold.ToolTipText = "Selete this to used bold font style."
        '
        'chkActionsWatermarkFooterFontItalic
        '
        Me.chkActionsWatermarkFooterFontItalic.CheckOnClick = True
        Me.chkActionsWatermarkFooterFontItalic.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Image
        Me.chkActionsWatermarkFooterFontItalic.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.chkActionsWatermarkFooterFontItalic.Name = "chkActionsWatermarkFooterFontItalic"
        Me.chkActionsWatermarkFooterFontItalic.Size = New System.Drawing.Size(23, 22)
        Me.chkActionsWatermarkFooterFontItalic.Text = "ToolStripButton3"
        Me.chkActionsWatermarkFooterFontItalic.ToolTipText = "Selete this to use the italic font style."
        '
        'C1SuperLabel5
        '
        Me.C1SuperLabel5.ForeColor = System.Drawing.Color.Black
        Me.C1SuperLabel5.Location = New System.Drawing.Point(100, 19)
        Me.C1SuperLabel5.Name = "C1SuperLabel5"
        Me.C1SuperLabel5.Size = New System.Drawing.Size(34, 20)
        Me.C1SuperLabel5.TabIndex = 25
        Me.C1SuperLabel5.Text = "Font:"
        Me.C1SuperLabel5.UseMnemonic = True
        '
        'C1SuperLabel3
        '
        Me.C1SuperLabel3.ForeColor = System.Drawing.Color.Black
        Me.C1SuperLabel3.Location = New System.Drawing.Point(414, 48)
        Me.C1SuperLabel3.Name = "C1SuperLabel3"
        Me.C1SuperLabel3.Size = New System.Drawing.Size(86, 20)
        Me.C1SuperLabel3.TabIndex = 22
        Me.C1SuperLabel3.Text = "Right"
        Me.C1SuperLabel3.UseMnemonic = True
        '
        'C1SuperLabel2
        '
        Me.C1SuperLabel2.ForeColor = System.Drawing.Color.Black
        Me.C1SuperLabel2.Location = New System.Drawing.Point(221, 48)
        Me.C1SuperLabel2.Name = "C1SuperLabel2"
        Me.C1SuperLabel2.Size = New System.Drawing.Size(86, 20)
        Me.C1SuperLabel2.TabIndex = 21
        Me.C1SuperLabel2.Text = "Center"
        Me.C1SuperLabel2.UseMnemonic = True
        '
        'C1SuperLabel1
        '
        Me.C1SuperLabel1.ForeColor = System.Drawing.Color.Black
        Me.C1SuperLabel1.Location = New System.Drawing.Point(6, 48)
        Me.C1SuperLabel1.Name = "C1SuperLabel1"
        Me.C1SuperLabel1.Size = New System.Drawing.Size(86, 20)
        Me.C1SuperLabel1.TabIndex = 20
        Me.C1SuperLabel1.Text = "Left"
        Me.C1SuperLabel1.UseMnemonic = True
        '
        'cboActionsWatermarkFooterRight
        '
        Me.cboActionsWatermarkFooterRight.AutoSelect = True
        Me.cboActionsWatermarkFooterRight.Caption = ""
        Me.cboActionsWatermarkFooterRight.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsWatermarkFooterRight.ColumnHeaders = False
        Me.cboActionsWatermarkFooterRight.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsWatermarkFooterRight.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsWatermarkFooterRight.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsWatermarkFooterRight.ExtendRightColumn = True
        Me.cboActionsWatermarkFooterRight.Images.Add(CType(resources.GetObject("cboActionsWatermarkFooterRight.Images"), System.Drawing.Image))
        Me.cboActionsWatermarkFooterRight.LimitToList = True
        Me.cboActionsWatermarkFooterRight.Location = New System.Drawing.Point(386, 74)
        Me.cboActionsWatermarkFooterRight.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsWatermarkFooterRight.MaxDropDownItems = CType(5, Short)
        Me.cboActionsWatermarkFooterRight.MaxLength = 32767
        Me.cboActionsWatermarkFooterRight.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsWatermarkFooterRight.Name = "cboActionsWatermarkFooterRight"
        Me.cboActionsWatermarkFooterRight.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsWatermarkFooterRight.Size = New System.Drawing.Size(148, 21)
        Me.cboActionsWatermarkFooterRight.TabIndex = 5
        Me.cboActionsWatermarkFooterRight.Text = "C1Combo1"
        Me.ToolTip1.SetToolTip(Me.cboActionsWatermarkFooterRight, "Select Category")
        Me.cboActionsWatermarkFooterRight.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsWatermarkFooterRight.PropBag = resources.GetString("cboActionsWatermarkFooterRight.PropBag")
        '
        'cboActionsWatermarkFooterCenter
        '
        Me.cboActionsWatermarkFooterCenter.AutoSelect = True
        Me.cboActionsWatermarkFooterCenter.Caption = ""
        Me.cboActionsWatermarkFooterCenter.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsWatermarkFooterCenter.ColumnHeaders = False
        Me.cboActionsWatermarkFooterCenter.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsWatermarkFooterCenter.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsWatermarkFooterCenter.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsWatermarkFooterCenter.ExtendRightColumn = True
        Me.cboActionsWatermarkFooterCenter.Images.Add(CType(resources.GetObject("cboActionsWatermarkFooterCenter.Images"), System.Drawing.Image))
        Me.cboActionsWatermarkFooterCenter.LimitToList = True
        Me.cboActionsWatermarkFooterCenter.Location = New System.Drawing.Point(197, 74)
        Me.cboActionsWatermarkFooterCenter.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsWatermarkFooterCenter.MaxDropDownItems = CType(5, Short)
        Me.cboActionsWatermarkFooterCenter.MaxLength = 32767
        Me.cboActionsWatermarkFooterCenter.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsWatermarkFooterCenter.Name = "cboActionsWatermarkFooterCenter"
        Me.cboActionsWatermarkFooterCenter.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsWatermarkFooterCenter.Size = New System.Drawing.Size(148, 21)
        Me.cboActionsWatermarkFooterCenter.TabIndex = 4
        Me.cboActionsWatermarkFooterCenter.Text = "C1Combo1"
        Me.ToolTip1.SetToolTip(Me.cboActionsWatermarkFooterCenter, "Select Category")
        Me.cboActionsWatermarkFooterCenter.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsWatermarkFooterCenter.PropBag = resources.GetString("cboActionsWatermarkFooterCenter.PropBag")
        '
        'cboActionsWatermarkFooterLeft
        '
        Me.cboActionsWatermarkFooterLeft.AutoSelect = True
        Me.cboActionsWatermarkFooterLeft.Caption = ""
        Me.cboActionsWatermarkFooterLeft.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsWatermarkFooterLeft.ColumnHeaders = False
        Me.cboActionsWatermarkFooterLeft.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsWatermarkFooterLeft.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsWatermarkFooterLeft.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsWatermarkFooterLeft.ExtendRightColumn = True
        Me.cboActionsWatermarkFooterLeft.Images.Add(CType(resources.GetObject("cboActionsWatermarkFooterLeft.Images"), System.Drawing.Image))
        Me.cboActionsWatermarkFooterLeft.LimitToList = True
        Me.cboActionsWatermarkFooterLeft.Location = New System.Drawing.Point(6, 74)
        Me.cboActionsWatermarkFooterLeft.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsWatermarkFooterLeft.MaxDropDownItems = CType(5, Short)
        Me.cboActionsWatermarkFooterLeft.MaxLength = 32767
        Me.cboActionsWatermarkFooterLeft.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsWatermarkFooterLeft.Name = "cboActionsWatermarkFooterLeft"
        Me.cboActionsWatermarkFooterLeft.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsWatermarkFooterLeft.Size = New System.Drawing.Size(148, 21)
        Me.cboActionsWatermarkFooterLeft.TabIndex = 3
        Me.cboActionsWatermarkFooterLeft.Text = "C1Combo1"
        Me.ToolTip1.SetToolTip(Me.cboActionsWatermarkFooterLeft, "Select Category")
        Me.cboActionsWatermarkFooterLeft.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsWatermarkFooterLeft.PropBag = resources.GetString("cboActionsWatermarkFooterLeft.PropBag")
        '
        'chkActionsWatermarkFooterWanted
        '
        Me.chkActionsWatermarkFooterWanted.AutoSize = True
        Me.chkActionsWatermarkFooterWanted.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chkActionsWatermarkFooterWanted.Location = New System.Drawing.Point(8, 19)
        Me.chkActionsWatermarkFooterWanted.Name = "chkActionsWatermarkFooterWanted"
        Me.chkActionsWatermarkFooterWanted.Size = New System.Drawing.Size(65, 17)
        Me.chkActionsWatermarkFooterWanted.TabIndex = 1
        Me.chkActionsWatermarkFooterWanted.Text = "Enabled"
        Me.ToolTip1.SetToolTip(Me.chkActionsWatermarkFooterWanted, "Enable watermark for footer")
        Me.chkActionsWatermarkFooterWanted.UseVisualStyleBackColor = True
        '
        'grpActions
        '
        Me.grpActions.Controls.Add(Me.grpActionsExecuteProgram)
        Me.grpActions.Controls.Add(Me.chkActionsExecuteProgramWanted)
        Me.grpActions.Controls.Add(Me.cboActionsAutoPrintProRules)
        Me.grpActions.Controls.Add(Me.chkActionsPrintWanted)
        Me.grpActions.Controls.Add(Me.cmdActionsMoveToFolder)
        Me.grpActions.Controls.Add(Me.txtActionsMoveToFolder)
        Me.grpActions.Controls.Add(Me.chkActionsMoveToFolderWanted)
        Me.grpActions.Controls.Add(Me.optActionsPostProcessMarkAsUnread)
        Me.grpActions.Controls.Add(Me.optActionsPostProcessMarkAsRead)
        Me.grpActions.Controls.Add(Me.lblActionsAfterProcessing)
        Me.grpActions.Controls.Add(Me.chkActionsCategoryFailureWanted)
        Me.grpActions.Controls.Add(Me.chkActionsCategorySuccessfulWanted)
        Me.grpActions.Controls.Add(Me.lblActionsCategoryFailureInstructions)
        Me.grpActions.Controls.Add(Me.cboActionsCategoryFailure)
        Me.grpActions.Controls.Add(Me.lblActionsCategoriesSuccessfulInstructions)
        Me.grpActions.Controls.Add(Me.cboActionsCategoriesSuccessful)
        Me.grpActions.Controls.Add(Me.lblActionsInstructions)
        Me.grpActions.Location = New System.Drawing.Point(10, 10)
        Me.grpActions.Name = "grpActions"
        Me.grpActions.Size = New System.Drawing.Size(583, 318)
        Me.grpActions.TabIndex = 2
        Me.grpActions.TabStop = False
        Me.grpActions.Text = "Actions"
        '
        'grpActionsExecuteProgram
        '
        Me.grpActionsExecuteProgram.Controls.Add(Me.cmdActionsExecuteBuiltInFolder)
        Me.grpActionsExecuteProgram.Controls.Add(Me.cmdActionsExecuteCustom)
        Me.grpActionsExecuteProgram.Controls.Add(Me.optActionsExecuteBuiltIn)
        Me.grpActionsExecuteProgram.Controls.Add(Me.optActionsExecuteCustom)
        Me.grpActionsExecuteProgram.Controls.Add(Me.txtActionsExecuteBuiltInFolder)
        Me.grpActionsExecuteProgram.Controls.Add(Me.cboActionsExecuteBuiltInCommand)
        Me.grpActionsExecuteProgram.Controls.Add(Me.txtActionsExecuteCustom)
        Me.grpActionsExecuteProgram.Location = New System.Drawing.Point(33, 126)
        Me.grpActionsExecuteProgram.Name = "grpActionsExecuteProgram"
        Me.grpActionsExecuteProgram.Size = New System.Drawing.Size(538, 69)
        Me.grpActionsExecuteProgram.TabIndex = 31
        Me.grpActionsExecuteProgram.TabStop = False
        Me.grpActionsExecuteProgram.Text = "Program To Execute"
        '
        'cmdActionsExecuteBuiltInFolder
        '
        Me.cmdActionsExecuteBuiltInFolder.Location = New System.Drawing.Point(499, 38)
        Me.cmdActionsExecuteBuiltInFolder.Name = "cmdActionsExecuteBuiltInFolder"
        Me.cmdActionsExecuteBuiltInFolder.Size = New System.Drawing.Size(27, 21)
        Me.cmdActionsExecuteBuiltInFolder.TabIndex = 30
        Me.cmdActionsExecuteBuiltInFolder.Text = "..."
        Me.ToolTip1.SetToolTip(Me.cmdActionsExecuteBuiltInFolder, "Browse system directory")
        Me.cmdActionsExecuteBuiltInFolder.UseVisualStyleBackColor = True
        Me.cmdActionsExecuteBuiltInFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'cmdActionsExecuteCustom
        '
        Me.cmdActionsExecuteCustom.Location = New System.Drawing.Point(427, 13)
        Me.cmdActionsExecuteCustom.Name = "cmdActionsExecuteCustom"
        Me.cmdActionsExecuteCustom.Size = New System.Drawing.Size(99, 21)
        Me.cmdActionsExecuteCustom.TabIndex = 29
        Me.cmdActionsExecuteCustom.Text = "Program..."
        Me.ToolTip1.SetToolTip(Me.cmdActionsExecuteCustom, "Choose Program to run after save")
        Me.cmdActionsExecuteCustom.UseVisualStyleBackColor = True
        Me.cmdActionsExecuteCustom.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'optActionsExecuteBuiltIn
        '
        Me.optActionsExecuteBuiltIn.AutoSize = True
        Me.optActionsExecuteBuiltIn.Location = New System.Drawing.Point(10, 42)
        Me.optActionsExecuteBuiltIn.Name = "optActionsExecuteBuiltIn"
        Me.optActionsExecuteBuiltIn.Size = New System.Drawing.Size(60, 17)
        Me.optActionsExecuteBuiltIn.TabIndex = 26
        Me.optActionsExecuteBuiltIn.TabStop = True
        Me.optActionsExecuteBuiltIn.Text = "Built-In:"
        Me.optActionsExecuteBuiltIn.UseVisualStyleBackColor = True
        '
        'optActionsExecuteCustom
        '
        Me.optActionsExecuteCustom.AutoSize = True
        Me.optActionsExecuteCustom.Location = New System.Drawing.Point(10, 16)
        Me.optActionsExecuteCustom.Name = "optActionsExecuteCustom"
        Me.optActionsExecuteCustom.Size = New System.Drawing.Size(63, 17)
        Me.optActionsExecuteCustom.TabIndex = 2
        Me.optActionsExecuteCustom.TabStop = True
        Me.optActionsExecuteCustom.Text = "Custom:"
        Me.optActionsExecuteCustom.UseVisualStyleBackColor = True
        '
        'txtActionsExecuteBuiltInFolder
        '
        Me.txtActionsExecuteBuiltInFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtActionsExecuteBuiltInFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActionsExecuteBuiltInFolder.Location = New System.Drawing.Point(166, 40)
        Me.txtActionsExecuteBuiltInFolder.Name = "txtActionsExecuteBuiltInFolder"
        Me.txtActionsExecuteBuiltInFolder.ReadOnly = True
        Me.txtActionsExecuteBuiltInFolder.Size = New System.Drawing.Size(321, 18)
        Me.txtActionsExecuteBuiltInFolder.TabIndex = 28
        Me.txtActionsExecuteBuiltInFolder.Tag = Nothing
        Me.txtActionsExecuteBuiltInFolder.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtActionsExecuteBuiltInFolder, "The folder for Built-in action.")
        '
        'cboActionsExecuteBuiltInCommand
        '
        Me.cboActionsExecuteBuiltInCommand.AutoSelect = True
        Me.cboActionsExecuteBuiltInCommand.Caption = ""
        Me.cboActionsExecuteBuiltInCommand.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsExecuteBuiltInCommand.ColumnHeaders = False
        Me.cboActionsExecuteBuiltInCommand.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsExecuteBuiltInCommand.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsExecuteBuiltInCommand.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsExecuteBuiltInCommand.Images.Add(CType(resources.GetObject("cboActionsExecuteBuiltInCommand.Images"), System.Drawing.Image))
        Me.cboActionsExecuteBuiltInCommand.LimitToList = True
        Me.cboActionsExecuteBuiltInCommand.Location = New System.Drawing.Point(80, 39)
        Me.cboActionsExecuteBuiltInCommand.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsExecuteBuiltInCommand.MaxDropDownItems = CType(5, Short)
        Me.cboActionsExecuteBuiltInCommand.MaxLength = 32767
        Me.cboActionsExecuteBuiltInCommand.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsExecuteBuiltInCommand.Name = "cboActionsExecuteBuiltInCommand"
        Me.cboActionsExecuteBuiltInCommand.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsExecuteBuiltInCommand.Size = New System.Drawing.Size(73, 21)
        Me.cboActionsExecuteBuiltInCommand.TabIndex = 25
        Me.cboActionsExecuteBuiltInCommand.Text = "Copy"
        Me.cboActionsExecuteBuiltInCommand.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsExecuteBuiltInCommand.PropBag = resources.GetString("cboActionsExecuteBuiltInCommand.PropBag")
        '
        'txtActionsExecuteCustom
        '
        Me.txtActionsExecuteCustom.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtActionsExecuteCustom.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActionsExecuteCustom.Location = New System.Drawing.Point(80, 15)
        Me.txtActionsExecuteCustom.Name = "txtActionsExecuteCustom"
        Me.txtActionsExecuteCustom.Size = New System.Drawing.Size(331, 18)
        Me.txtActionsExecuteCustom.TabIndex = 15
        Me.txtActionsExecuteCustom.Tag = Nothing
        Me.txtActionsExecuteCustom.TextDetached = True
        '
        'chkActionsExecuteProgramWanted
        '
        Me.chkActionsExecuteProgramWanted.AutoSize = True
        Me.chkActionsExecuteProgramWanted.ForeColor = System.Drawing.Color.Black
        Me.chkActionsExecuteProgramWanted.Location = New System.Drawing.Point(14, 105)
        Me.chkActionsExecuteProgramWanted.Name = "chkActionsExecuteProgramWanted"
        Me.chkActionsExecuteProgramWanted.Size = New System.Drawing.Size(229, 17)
        Me.chkActionsExecuteProgramWanted.TabIndex = 30
        Me.chkActionsExecuteProgramWanted.Text = "Execute a program after saving the PDF(s):"
        Me.chkActionsExecuteProgramWanted.UseVisualStyleBackColor = True
        '
        'cboActionsAutoPrintProRules
        '
        Me.cboActionsAutoPrintProRules.AutoSelect = True
        Me.cboActionsAutoPrintProRules.Caption = ""
        Me.cboActionsAutoPrintProRules.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsAutoPrintProRules.ColumnHeaders = False
        Me.cboActionsAutoPrintProRules.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsAutoPrintProRules.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsAutoPrintProRules.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsAutoPrintProRules.Images.Add(CType(resources.GetObject("cboActionsAutoPrintProRules.Images"), System.Drawing.Image))
        Me.cboActionsAutoPrintProRules.LimitToList = True
        Me.cboActionsAutoPrintProRules.Location = New System.Drawing.Point(287, 287)
        Me.cboActionsAutoPrintProRules.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsAutoPrintProRules.MaxDropDownItems = CType(5, Short)
        Me.cboActionsAutoPrintProRules.MaxLength = 32767
        Me.cboActionsAutoPrintProRules.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsAutoPrintProRules.Name = "cboActionsAutoPrintProRules"
        Me.cboActionsAutoPrintProRules.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsAutoPrintProRules.Size = New System.Drawing.Size(167, 21)
        Me.cboActionsAutoPrintProRules.TabIndex = 28
        Me.cboActionsAutoPrintProRules.Text = "Choose an Auto Print Pro rule"
        Me.ToolTip1.SetToolTip(Me.cboActionsAutoPrintProRules, "Print the PDF after it has been processed using rule:")
        Me.cboActionsAutoPrintProRules.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsAutoPrintProRules.PropBag = resources.GetString("cboActionsAutoPrintProRules.PropBag")
        '
        'chkActionsPrintWanted
        '
        Me.chkActionsPrintWanted.AutoSize = True
        Me.chkActionsPrintWanted.ForeColor = System.Drawing.Color.Black
        Me.chkActionsPrintWanted.Location = New System.Drawing.Point(14, 290)
        Me.chkActionsPrintWanted.Name = "chkActionsPrintWanted"
        Me.chkActionsPrintWanted.Size = New System.Drawing.Size(271, 17)
        Me.chkActionsPrintWanted.TabIndex = 27
        Me.chkActionsPrintWanted.Text = "Print the PDF after it has been processed using rule:"
        Me.ToolTip1.SetToolTip(Me.chkActionsPrintWanted, "Selete this to print the PDF after " & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "processing using Auto Print Pro.")
        Me.chkActionsPrintWanted.UseVisualStyleBackColor = True
        '
        'cmdActionsMoveToFolder
        '
        Me.cmdActionsMoveToFolder.Location = New System.Drawing.Point(438, 70)
        Me.cmdActionsMoveToFolder.Name = "cmdActionsMoveToFolder"
        Me.cmdActionsMoveToFolder.Size = New System.Drawing.Size(130, 24)
        Me.cmdActionsMoveToFolder.TabIndex = 24
        Me.cmdActionsMoveToFolder.Text = "Choose Folder..."
        Me.ToolTip1.SetToolTip(Me.cmdActionsMoveToFolder, "Choose the Outlook for move after save.")
        Me.cmdActionsMoveToFolder.UseVisualStyleBackColor = True
        Me.cmdActionsMoveToFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'txtActionsMoveToFolder
        '
        Me.txtActionsMoveToFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtActionsMoveToFolder.Location = New System.Drawing.Point(34, 73)
        Me.txtActionsMoveToFolder.Name = "txtActionsMoveToFolder"
        Me.txtActionsMoveToFolder.ReadOnly = True
        Me.txtActionsMoveToFolder.Size = New System.Drawing.Size(388, 18)
        Me.txtActionsMoveToFolder.TabIndex = 23
        Me.txtActionsMoveToFolder.Tag = Nothing
        Me.txtActionsMoveToFolder.TextDetached = True
        '
        'chkActionsMoveToFolderWanted
        '
        Me.chkActionsMoveToFolderWanted.AutoSize = True
        Me.chkActionsMoveToFolderWanted.Location = New System.Drawing.Point(14, 48)
        Me.chkActionsMoveToFolderWanted.Name = "chkActionsMoveToFolderWanted"
        Me.chkActionsMoveToFolderWanted.Size = New System.Drawing.Size(282, 17)
        Me.chkActionsMoveToFolderWanted.TabIndex = 22
        Me.chkActionsMoveToFolderWanted.Text = "After successfully saving, move the email to this folder:"
        Me.chkActionsMoveToFolderWanted.UseVisualStyleBackColor = True
        '
        'optActionsPostProcessMarkAsUnread
        '
        Me.optActionsPostProcessMarkAsUnread.AutoSize = True
        Me.optActionsPostProcessMarkAsUnread.ForeColor = System.Drawing.Color.Black
        Me.optActionsPostProcessMarkAsUnread.Location = New System.Drawing.Point(236, 264)
        Me.optActionsPostProcessMarkAsUnread.Name = "optActionsPostProcessMarkAsUnread"
        Me.optActionsPostProcessMarkAsUnread.Size = New System.Drawing.Size(127, 17)
        Me.optActionsPostProcessMarkAsUnread.TabIndex = 20
        Me.optActionsPostProcessMarkAsUnread.TabStop = True
        Me.optActionsPostProcessMarkAsUnread.Text = "Keep email as unread"
        Me.optActionsPostProcessMarkAsUnread.UseVisualStyleBackColor = True
        '
        'optActionsPostProcessMarkAsRead
        '
        Me.optActionsPostProcessMarkAsRead.AutoSize = True
        Me.optActionsPostProcessMarkAsRead.ForeColor = System.Drawing.Color.Black
        Me.optActionsPostProcessMarkAsRead.Location = New System.Drawing.Point(113, 264)
        Me.optActionsPostProcessMarkAsRead.Name = "optActionsPostProcessMarkAsRead"
        Me.optActionsPostProcessMarkAsRead.Size = New System.Drawing.Size(114, 17)
        Me.optActionsPostProcessMarkAsRead.TabIndex = 18
        Me.optActionsPostProcessMarkAsRead.TabStop = True
        Me.optActionsPostProcessMarkAsRead.Text = "Mark email as read"
        Me.ToolTip1.SetToolTip(Me.optActionsPostProcessMarkAsRead, "Mark email read except when requested read receipt")
        Me.optActionsPostProcessMarkAsRead.UseVisualStyleBackColor = True
        '
        'lblActionsAfterProcessing
        '
        Me.lblActionsAfterProcessing.ForeColor = System.Drawing.Color.Black
        Me.lblActionsAfterProcessing.Location = New System.Drawing.Point(14, 262)
        Me.lblActionsAfterProcessing.Name = "lblActionsAfterProcessing"
        Me.lblActionsAfterProcessing.Size = New System.Drawing.Size(86, 20)
        Me.lblActionsAfterProcessing.TabIndex = 19
        Me.lblActionsAfterProcessing.Text = "After processing:"
        Me.lblActionsAfterProcessing.UseMnemonic = True
        '
        'chkActionsCategoryFailureWanted
        '
        Me.chkActionsCategoryFailureWanted.AutoSize = True
        Me.chkActionsCategoryFailureWanted.Location = New System.Drawing.Point(14, 237)
        Me.chkActionsCategoryFailureWanted.Name = "chkActionsCategoryFailureWanted"
        Me.chkActionsCategoryFailureWanted.Size = New System.Drawing.Size(156, 17)
        Me.chkActionsCategoryFailureWanted.TabIndex = 3
        Me.chkActionsCategoryFailureWanted.Text = "Give the email this category"
        Me.ToolTip1.SetToolTip(Me.chkActionsCategoryFailureWanted, "Select this to apply category to emails that fail to convert.")
        Me.chkActionsCategoryFailureWanted.UseVisualStyleBackColor = True
        '
        'chkActionsCategorySuccessfulWanted
        '
        Me.chkActionsCategorySuccessfulWanted.AutoSize = True
        Me.chkActionsCategorySuccessfulWanted.Location = New System.Drawing.Point(14, 214)
        Me.chkActionsCategorySuccessfulWanted.Name = "chkActionsCategorySuccessfulWanted"
        Me.chkActionsCategorySuccessfulWanted.Size = New System.Drawing.Size(156, 17)
        Me.chkActionsCategorySuccessfulWanted.TabIndex = 1
        Me.chkActionsCategorySuccessfulWanted.Text = "Give the email this category"
        Me.ToolTip1.SetToolTip(Me.chkActionsCategorySuccessfulWanted, "Select this to apply category to emails that successfully converted")
        Me.chkActionsCategorySuccessfulWanted.UseVisualStyleBackColor = True
        '
        'lblActionsCategoryFailureInstructions
        '
        Me.lblActionsCategoryFailureInstructions.AutoSize = True
        Me.lblActionsCategoryFailureInstructions.Location = New System.Drawing.Point(327, 236)
        Me.lblActionsCategoryFailureInstructions.Name = "lblActionsCategoryFailureInstructions"
        Me.lblActionsCategoryFailureInstructions.Size = New System.Drawing.Size(112, 19)
        Me.lblActionsCategoryFailureInstructions.TabIndex = 17
        Me.lblActionsCategoryFailureInstructions.TabStop = False
        Me.lblActionsCategoryFailureInstructions.Text = "when it fails to convert"
        Me.lblActionsCategoryFailureInstructions.UseMnemonic = True
        '
        'cboActionsCategoryFailure
        '
        Me.cboActionsCategoryFailure.AutoSelect = True
        Me.cboActionsCategoryFailure.Caption = ""
        Me.cboActionsCategoryFailure.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsCategoryFailure.ColumnHeaders = False
        Me.cboActionsCategoryFailure.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsCategoryFailure.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsCategoryFailure.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsCategoryFailure.ExtendRightColumn = True
        Me.cboActionsCategoryFailure.Images.Add(CType(resources.GetObject("cboActionsCategoryFailure.Images"), System.Drawing.Image))
        Me.cboActionsCategoryFailure.LimitToList = True
        Me.cboActionsCategoryFailure.Location = New System.Drawing.Point(180, 236)
        Me.cboActionsCategoryFailure.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsCategoryFailure.MaxDropDownItems = CType(5, Short)
        Me.cboActionsCategoryFailure.MaxLength = 32767
        Me.cboActionsCategoryFailure.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsCategoryFailure.Name = "cboActionsCategoryFailure"
        Me.cboActionsCategoryFailure.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsCategoryFailure.Size = New System.Drawing.Size(145, 21)
        Me.cboActionsCategoryFailure.TabIndex = 4
        Me.cboActionsCategoryFailure.Text = "C1Combo2"
        Me.ToolTip1.SetToolTip(Me.cboActionsCategoryFailure, "Select Category")
        Me.cboActionsCategoryFailure.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsCategoryFailure.PropBag = resources.GetString("cboActionsCategoryFailure.PropBag")
        '
        'lblActionsCategoriesSuccessfulInstructions
        '
        Me.lblActionsCategoriesSuccessfulInstructions.AutoSize = True
        Me.lblActionsCategoriesSuccessfulInstructions.Location = New System.Drawing.Point(327, 212)
        Me.lblActionsCategoriesSuccessfulInstructions.Name = "lblActionsCategoriesSuccessfulInstructions"
        Me.lblActionsCategoriesSuccessfulInstructions.Size = New System.Drawing.Size(143, 19)
        Me.lblActionsCategoriesSuccessfulInstructions.TabIndex = 12
        Me.lblActionsCategoriesSuccessfulInstructions.TabStop = False
        Me.lblActionsCategoriesSuccessfulInstructions.Text = "when successfully converted"
        Me.lblActionsCategoriesSuccessfulInstructions.UseMnemonic = True
        '
        'cboActionsCategoriesSuccessful
        '
        Me.cboActionsCategoriesSuccessful.AutoSelect = True
        Me.cboActionsCategoriesSuccessful.Caption = ""
        Me.cboActionsCategoriesSuccessful.CharacterCasing = System.Windows.Forms.CharacterCasing.Normal
        Me.cboActionsCategoriesSuccessful.ColumnHeaders = False
        Me.cboActionsCategoriesSuccessful.DataMode = C1.Win.C1List.DataModeEnum.AddItem
        Me.cboActionsCategoriesSuccessful.DeadAreaBackColor = System.Drawing.Color.Empty
        Me.cboActionsCategoriesSuccessful.EditorBackColor = System.Drawing.SystemColors.Window
        Me.cboActionsCategoriesSuccessful.ExtendRightColumn = True
        Me.cboActionsCategoriesSuccessful.Images.Add(CType(resources.GetObject("cboActionsCategoriesSuccessful.Images"), System.Drawing.Image))
        Me.cboActionsCategoriesSuccessful.LimitToList = True
        Me.cboActionsCategoriesSuccessful.Location = New System.Drawing.Point(180, 212)
        Me.cboActionsCategoriesSuccessful.MatchEntryTimeout = CType(2000, Long)
        Me.cboActionsCategoriesSuccessful.MaxDropDownItems = CType(5, Short)
        Me.cboActionsCategoriesSuccessful.MaxLength = 32767
        Me.cboActionsCategoriesSuccessful.MouseCursor = System.Windows.Forms.Cursors.Default
        Me.cboActionsCategoriesSuccessful.Name = "cboActionsCategoriesSuccessful"
        Me.cboActionsCategoriesSuccessful.RowSubDividerColor = System.Drawing.Color.DarkGray
        Me.cboActionsCategoriesSuccessful.Size = New System.Drawing.Size(145, 21)
        Me.cboActionsCategoriesSuccessful.TabIndex = 2
        Me.cboActionsCategoriesSuccessful.Text = "C1Combo1"
        Me.ToolTip1.SetToolTip(Me.cboActionsCategoriesSuccessful, "Select Category")
        Me.cboActionsCategoriesSuccessful.VisualStyle = C1.Win.C1List.VisualStyle.Office2007Blue
        Me.cboActionsCategoriesSuccessful.PropBag = resources.GetString("cboActionsCategoriesSuccessful.PropBag")
        '
        'lblActionsInstructions
        '
        Me.lblActionsInstructions.Location = New System.Drawing.Point(14, 20)
        Me.lblActionsInstructions.Name = "lblActionsInstructions"
        Me.lblActionsInstructions.Size = New System.Drawing.Size(539, 20)
        Me.lblActionsInstructions.TabIndex = 0
        Me.lblActionsInstructions.TabStop = False
        Me.lblActionsInstructions.Text = "Besides saving as a PDF, choose any other actions that the rule should execute:"
        Me.lblActionsInstructions.UseMnemonic = True
        '
        'C1DockingTabPage6
        '
        Me.C1DockingTabPage6.Controls.Add(Me.grpExceptions)
        Me.C1DockingTabPage6.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage6.Name = "C1DockingTabPage6"
        Me.C1DockingTabPage6.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage6.TabIndex = 5
        Me.C1DockingTabPage6.Text = "E&xceptions"
        '
        'grpExceptions
        '
        Me.grpExceptions.Controls.Add(Me.cmdExceptionsChooseFolder)
        Me.grpExceptions.Controls.Add(Me.chkExceptionsIncludeFailedAttachmentsWanted)
        Me.grpExceptions.Controls.Add(Me.txtExceptionsMoveFolder)
        Me.grpExceptions.Controls.Add(Me.chkExceptionsMoveWanted)
        Me.grpExceptions.Controls.Add(Me.lblExceptionsInstructions)
        Me.grpExceptions.Location = New System.Drawing.Point(10, 10)
        Me.grpExceptions.Name = "grpExceptions"
        Me.grpExceptions.Size = New System.Drawing.Size(589, 190)
        Me.grpExceptions.TabIndex = 7
        Me.grpExceptions.TabStop = False
        Me.grpExceptions.Text = "Exceptions And Error Conditions"
        '
        'cmdExceptionsChooseFolder
        '
        Me.cmdExceptionsChooseFolder.Location = New System.Drawing.Point(406, 61)
        Me.cmdExceptionsChooseFolder.Name = "cmdExceptionsChooseFolder"
        Me.cmdExceptionsChooseFolder.Size = New System.Drawing.Size(129, 24)
        Me.cmdExceptionsChooseFolder.TabIndex = 11
        Me.cmdExceptionsChooseFolder.Text = "Choose Folder..."
        Me.ToolTip1.SetToolTip(Me.cmdExceptionsChooseFolder, "Choose the Outlook for move after error.")
        Me.cmdExceptionsChooseFolder.UseVisualStyleBackColor = True
        Me.cmdExceptionsChooseFolder.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
        '
        'chkExceptionsIncludeFailedAttachmentsWanted
        '
        Me.chkExceptionsIncludeFailedAttachmentsWanted.AutoSize = True
        Me.chkExceptionsIncludeFailedAttachmentsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionsIncludeFailedAttachmentsWanted.Location = New System.Drawing.Point(19, 122)
        Me.chkExceptionsIncludeFailedAttachmentsWanted.Name = "chkExceptionsIncludeFailedAttachmentsWanted"
        Me.chkExceptionsIncludeFailedAttachmentsWanted.Size = New System.Drawing.Size(386, 17)
        Me.chkExceptionsIncludeFailedAttachmentsWanted.TabIndex = 10
        Me.chkExceptionsIncludeFailedAttachmentsWanted.Text = "If an attachment fails to convert to PDF, include it in its native format anyway"
        Me.ToolTip1.SetToolTip(Me.chkExceptionsIncludeFailedAttachmentsWanted, "Add the raw attachment after it fails to convert to PDF")
        Me.chkExceptionsIncludeFailedAttachmentsWanted.UseVisualStyleBackColor = True
        '
        'txtExceptionsMoveFolder
        '
        Me.txtExceptionsMoveFolder.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
        Me.txtExceptionsMoveFolder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtExceptionsMoveFolder.Location = New System.Drawing.Point(38, 91)
        Me.txtExceptionsMoveFolder.Name = "txtExceptionsMoveFolder"
        Me.txtExceptionsMoveFolder.Size = New System.Drawing.Size(499, 18)
        Me.txtExceptionsMoveFolder.TabIndex = 5
        Me.txtExceptionsMoveFolder.Tag = Nothing
        Me.txtExceptionsMoveFolder.TextDetached = True
        '
        'chkExceptionsMoveWanted
        '
        Me.chkExceptionsMoveWanted.AutoSize = True
        Me.chkExceptionsMoveWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionsMoveWanted.Location = New System.Drawing.Point(20, 67)
        Me.chkExceptionsMoveWanted.Name = "chkExceptionsMoveWanted"
        Me.chkExceptionsMoveWanted.Size = New System.Drawing.Size(197, 17)
        Me.chkExceptionsMoveWanted.TabIndex = 3
        Me.chkExceptionsMoveWanted.Text = "Move the email to an Outlook folder:"
        Me.ToolTip1.SetToolTip(Me.chkExceptionsMoveWanted, "Select this when you want to move failed emails")
        Me.chkExceptionsMoveWanted.UseVisualStyleBackColor = True
        '
        'lblExceptionsInstructions
        '
        Me.lblExceptionsInstructions.ForeColor = System.Drawing.Color.Black
        Me.lblExceptionsInstructions.Location = New System.Drawing.Point(26, 20)
        Me.lblExceptionsInstructions.Name = "lblExceptionsInstructions"
        Me.lblExceptionsInstructions.Size = New System.Drawing.Size(520, 42)
        Me.lblExceptionsInstructions.TabIndex = 0
        Me.lblExceptionsInstructions.Text = "If the email and/or the attachments cannot be saved as a PDF for any reason, deci" & _
            "de what should happen to the email:"
        Me.lblExceptionsInstructions.UseMnemonic = True
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'C1DockingTabPage7
        '
        Me.C1DockingTabPage7.Controls.Add(Me.GroupBox2)
        Me.C1DockingTabPage7.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage7.Name = "C1DockingTabPage7"
        Me.C1DockingTabPage7.Size = New System.Drawing.Size(621, 583)
        Me.C1DockingTabPage7.TabIndex = 6
        Me.C1DockingTabPage7.Text = "Custom Actions"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.chkCustomActionsDebuggingWanted)
        Me.GroupBox2.Controls.Add(Me.C1SuperLabel13)
        Me.GroupBox2.Controls.Add(Me.txtCustomActionsInsertClaimURL)
        Me.GroupBox2.Controls.Add(Me.chkCustomActionsWanted)
        Me.GroupBox2.Controls.Add(Me.C1SuperLabel12)
        Me.GroupBox2.Controls.Add(Me.txtCustomActionsSystemID)
        Me.GroupBox2.Controls.Add(Me.C1SuperLabel11)
        Me.GroupBox2.Controls.Add(Me.txtCustomActionsErrorEmailAddress)
        Me.GroupBox2.Controls.Add(Me.C1SuperLabel10)
        Me.GroupBox2.Controls.Add(Me.txtCustomActionsPassword)
        Me.GroupBox2.Controls.Add(Me.C1SuperLabel9)
        Me.GroupBox2.Controls.Add(Me.txtCustomActionsUserID)
        Me.GroupBox2.Controls.Add(Me.C1SuperLabel8)
        Me.GroupBox2.Controls.Add(Me.txtCustomActionsURL)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 18)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(615, 240)
        Me.GroupBox2.TabIndex = 12
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Settings"
        '
        'chkCustomActionsDebuggingWanted
        '
        Me.chkCustomActionsDebuggingWanted.AutoSize = True
        Me.chkCustomActionsDebuggingWanted.Location = New System.Drawing.Point(19, 217)
        Me.chkCustomActionsDebuggingWanted.Name = "chkCustomActionsDebuggingWanted"
        Me.chkCustomActionsDebuggingWanted.Size = New System.Drawing.Size(152, 17)
        Me.chkCustomActionsDebuggingWanted.TabIndex = 24
        Me.chkCustomActionsDebuggingWanted.Text = "Enable Custom Debugging"
        Me.ToolTip1.SetToolTip(Me.chkCustomActionsDebuggingWanted, "Enable Custom Actions")
        Me.chkCustomActionsDebuggingWanted.UseVisualStyleBackColor = True
        '
        'C1SuperLabel13
        '
        Me.C1SuperLabel13.AutoSize = True
        Me.C1SuperLabel13.Location = New System.Drawing.Point(17, 78)
        Me.C1SuperLabel13.Name = "C1SuperLabel13"
        Me.C1SuperLabel13.Size = New System.Drawing.Size(88, 19)
        Me.C1SuperLabel13.TabIndex = 23
        Me.C1SuperLabel13.TabStop = False
        Me.C1SuperLabel13.Text = "Insert Claim URL:"
        Me.C1SuperLabel13.UseMnemonic = True
        '
        'txtCustomActionsInsertClaimURL
        '
        Me.txtCustomActionsInsertClaimURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomActionsInsertClaimURL.Location = New System.Drawing.Point(127, 80)
        Me.txtCustomActionsInsertClaimURL.Name = "txtCustomActionsInsertClaimURL"
        Me.txtCustomActionsInsertClaimURL.Size = New System.Drawing.Size(450, 18)
        Me.txtCustomActionsInsertClaimURL.TabIndex = 22
        Me.txtCustomActionsInsertClaimURL.Tag = Nothing
        Me.txtCustomActionsInsertClaimURL.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtCustomActionsInsertClaimURL, "Rule name")
        '
        'chkCustomActionsWanted
        '
        Me.chkCustomActionsWanted.AutoSize = True
        Me.chkCustomActionsWanted.Location = New System.Drawing.Point(19, 19)
        Me.chkCustomActionsWanted.Name = "chkCustomActionsWanted"
        Me.chkCustomActionsWanted.Size = New System.Drawing.Size(135, 17)
        Me.chkCustomActionsWanted.TabIndex = 21
        Me.chkCustomActionsWanted.Text = "Enable Custom Actions"
        Me.ToolTip1.SetToolTip(Me.chkCustomActionsWanted, "Enable Custom Actions")
        Me.chkCustomActionsWanted.UseVisualStyleBackColor = True
        '
        'C1SuperLabel12
        '
        Me.C1SuperLabel12.AutoSize = True
        Me.C1SuperLabel12.Location = New System.Drawing.Point(17, 103)
        Me.C1SuperLabel12.Name = "C1SuperLabel12"
        Me.C1SuperLabel12.Size = New System.Drawing.Size(57, 19)
        Me.C1SuperLabel12.TabIndex = 20
        Me.C1SuperLabel12.TabStop = False
        Me.C1SuperLabel12.Text = "System ID:"
        Me.C1SuperLabel12.UseMnemonic = True
        '
        'txtCustomActionsSystemID
        '
        Me.txtCustomActionsSystemID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomActionsSystemID.Location = New System.Drawing.Point(127, 105)
        Me.txtCustomActionsSystemID.Name = "txtCustomActionsSystemID"
        Me.txtCustomActionsSystemID.Size = New System.Drawing.Size(450, 18)
        Me.txtCustomActionsSystemID.TabIndex = 19
        Me.txtCustomActionsSystemID.Tag = Nothing
        Me.txtCustomActionsSystemID.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtCustomActionsSystemID, "Rule name")
        '
        'C1SuperLabel11
        '
        Me.C1SuperLabel11.AutoSize = True
        Me.C1SuperLabel11.Location = New System.Drawing.Point(17, 181)
        Me.C1SuperLabel11.Name = "C1SuperLabel11"
        Me.C1SuperLabel11.Size = New System.Drawing.Size(100, 19)
        Me.C1SuperLabel11.TabIndex = 18
        Me.C1SuperLabel11.TabStop = False
        Me.C1SuperLabel11.Text = "Error Email Address:"
        Me.C1SuperLabel11.UseMnemonic = True
        '
        'txtCustomActionsErrorEmailAddress
        '
        Me.txtCustomActionsErrorEmailAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomActionsErrorEmailAddress.Location = New System.Drawing.Point(127, 181)
        Me.txtCustomActionsErrorEmailAddress.Name = "txtCustomActionsErrorEmailAddress"
        Me.txtCustomActionsErrorEmailAddress.Size = New System.Drawing.Size(450, 18)
        Me.txtCustomActionsErrorEmailAddress.TabIndex = 17
        Me.txtCustomActionsErrorEmailAddress.Tag = Nothing
        Me.txtCustomActionsErrorEmailAddress.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtCustomActionsErrorEmailAddress, "Rule name")
        '
        'C1SuperLabel10
        '
        Me.C1SuperLabel10.AutoSize = True
        Me.C1SuperLabel10.Location = New System.Drawing.Point(17, 153)
        Me.C1SuperLabel10.Name = "C1SuperLabel10"
        Me.C1SuperLabel10.Size = New System.Drawing.Size(80, 19)
        Me.C1SuperLabel10.TabIndex = 16
        Me.C1SuperLabel10.TabStop = False
        Me.C1SuperLabel10.Text = "User Password:"
        Me.C1SuperLabel10.UseMnemonic = True
        '
        'txtCustomActionsPassword
        '
        Me.txtCustomActionsPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomActionsPassword.Location = New System.Drawing.Point(127, 153)
        Me.txtCustomActionsPassword.Name = "txtCustomActionsPassword"
        Me.txtCustomActionsPassword.Size = New System.Drawing.Size(450, 18)
        Me.txtCustomActionsPassword.TabIndex = 15
        Me.txtCustomActionsPassword.Tag = Nothing
        Me.txtCustomActionsPassword.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtCustomActionsPassword, "Rule name")
        '
        'C1SuperLabel9
        '
        Me.C1SuperLabel9.AutoSize = True
        Me.C1SuperLabel9.Location = New System.Drawing.Point(19, 129)
        Me.C1SuperLabel9.Name = "C1SuperLabel9"
        Me.C1SuperLabel9.Size = New System.Drawing.Size(45, 19)
        Me.C1SuperLabel9.TabIndex = 14
        Me.C1SuperLabel9.TabStop = False
        Me.C1SuperLabel9.Text = "User ID:"
        Me.C1SuperLabel9.UseMnemonic = True
        '
        'txtCustomActionsUserID
        '
        Me.txtCustomActionsUserID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomActionsUserID.Location = New System.Drawing.Point(127, 129)
        Me.txtCustomActionsUserID.Name = "txtCustomActionsUserID"
        Me.txtCustomActionsUserID.Size = New System.Drawing.Size(450, 18)
        Me.txtCustomActionsUserID.TabIndex = 13
        Me.txtCustomActionsUserID.Tag = Nothing
        Me.txtCustomActionsUserID.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtCustomActionsUserID, "Rule name")
        '
        'C1SuperLabel8
        '
        Me.C1SuperLabel8.AutoSize = True
        Me.C1SuperLabel8.Location = New System.Drawing.Point(17, 53)
        Me.C1SuperLabel8.Name = "C1SuperLabel8"
        Me.C1SuperLabel8.Size = New System.Drawing.Size(31, 19)
        Me.C1SuperLabel8.TabIndex = 12
        Me.C1SuperLabel8.TabStop = False
        Me.C1SuperLabel8.Text = "URL:"
        Me.C1SuperLabel8.UseMnemonic = True
        '
        'txtCustomActionsURL
        '
        Me.txtCustomActionsURL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.txtCustomActionsURL.Location = New System.Drawing.Point(127, 55)
        Me.txtCustomActionsURL.Name = "txtCustomActionsURL"
        Me.txtCustomActionsURL.Size = New System.Drawing.Size(450, 18)
        Me.txtCustomActionsURL.TabIndex = 11
        Me.txtCustomActionsURL.Tag = Nothing
        Me.txtCustomActionsURL.TextDetached = True
        Me.ToolTip1.SetToolTip(Me.txtCustomActionsURL, "Rule name")
        '
        'frmEditRule
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.CancelButton = Me.cmdCancel
        Me.ClientSize = New System.Drawing.Size(623, 608)
        Me.Controls.Add(Me.vsIndexTab1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmEditRule"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Add/Edit Rule"
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vsIndexTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.C1DockingTabPage1.PerformLayout()
        Me.grpTimedRule.ResumeLayout(False)
        Me.grpTimedRule.PerformLayout()
        CType(Me.cmdTimerConfiguration, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdOk, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpDates.ResumeLayout(False)
        Me.grpDates.PerformLayout()
        CType(Me.cmdClearLastUsed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateLastUsed, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateLastModified, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtDateCreated, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtRuleName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFoldersToMonitor.ResumeLayout(False)
        Me.grpFoldersToMonitor.PerformLayout()
        CType(Me.lstFolderName, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdChooseMultiFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdChooseSingleFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpFilterRules.ResumeLayout(False)
        Me.grpFilterRules.PerformLayout()
        CType(Me.txtFilterTo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilterSender, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilterBody, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtFilterSubject, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.grpPDFFileOptionsSaveAsFormat.ResumeLayout(False)
        Me.grpPDFFileOptionsSaveAsFormat.PerformLayout()
        Me.grpPDFFileOptionsWhatToSaveAsPDF.ResumeLayout(False)
        Me.grpPDFFileOptionsWhatToSaveAsPDF.PerformLayout()
        Me.AttachmentsPDF.ResumeLayout(False)
        Me.AttachmentsPDF.PerformLayout()
        CType(Me.C1Label2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPDFFileOptionsAttachmentsSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPDFFileOptionsSaveAttachmentsFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPDFFileOptionsIncludeEmailPosition, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Label1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPDFFileOptionsSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPDFFileOptionsSaveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpArchivePDFs.ResumeLayout(False)
        Me.grpArchivePDFs.PerformLayout()
        CType(Me.cmdPDFFileOptionsMonolithicFileWanted, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtPDFFileOptionsMonothicFileName, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPDFFileOptionsSaveOptions.ResumeLayout(False)
        Me.grpPDFFileOptionsSaveOptions.PerformLayout()
        CType(Me.cmdPDFFileOptionsFolderOptions, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdPDFFileOptionsRenameOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage3.ResumeLayout(False)
        Me.grpEmailSettingsEmailOptions.ResumeLayout(False)
        Me.grpEmailSettingsEmailOptions.PerformLayout()
        CType(Me.cboEmailSettingsPDFVersion, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEmailSettingsCompressionLevel, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEmailSettingsHeaderStyle, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEmailSettingsPageNumbersAlignment, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboEmailSettingsPageNumberPosition, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage4.ResumeLayout(False)
        Me.grpPortfolioSettingsPortfolioOptions.ResumeLayout(False)
        Me.grpPortfolioSettingsPortfolioOptions.PerformLayout()
        CType(Me.cmdPortfolioSettingsChooseFile, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboPortfolioSettingsPDFPortfolioLayout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage5.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.txtActionsWatermarkFooterCustomText2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActionsWatermarkFooterCustomText1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        CType(Me.cboActionsWatermarkFooterRight, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboActionsWatermarkFooterCenter, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboActionsWatermarkFooterLeft, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpActions.ResumeLayout(False)
        Me.grpActions.PerformLayout()
        Me.grpActionsExecuteProgram.ResumeLayout(False)
        Me.grpActionsExecuteProgram.PerformLayout()
        CType(Me.cmdActionsExecuteBuiltInFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdActionsExecuteCustom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActionsExecuteBuiltInFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboActionsExecuteBuiltInCommand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActionsExecuteCustom, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboActionsAutoPrintProRules, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdActionsMoveToFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtActionsMoveToFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboActionsCategoryFailure, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cboActionsCategoriesSuccessful, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage6.ResumeLayout(False)
        Me.grpExceptions.ResumeLayout(False)
        Me.grpExceptions.PerformLayout()
        CType(Me.cmdExceptionsChooseFolder, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtExceptionsMoveFolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage7.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.txtCustomActionsInsertClaimURL, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomActionsSystemID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomActionsErrorEmailAddress, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomActionsPassword, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomActionsUserID, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.txtCustomActionsURL, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
