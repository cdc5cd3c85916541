<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UC1
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.vsIndexTab1 = New C1.Win.C1Command.C1DockingTab()
        Me.C1DockingTabPage1 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpBackupRestore = New System.Windows.Forms.GroupBox()
        Me.cmdRestore = New C1.Win.C1Input.C1Button()
        Me.cmdBackup = New C1.Win.C1Input.C1Button()
        Me.grpGeneralOptions = New System.Windows.Forms.GroupBox()
        Me.chkExceptionsSuppressSuccessPromptsWanted = New System.Windows.Forms.CheckBox()
        Me.chkExceptionSuppressWarningsWanted = New System.Windows.Forms.CheckBox()
        Me.grpRules = New System.Windows.Forms.GroupBox()
        Me.cmdShowRules = New C1.Win.C1Input.C1Button()
        Me.lblRulesInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.C1DockingTabPage2 = New C1.Win.C1Command.C1DockingTabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.C1SuperLabel8 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio = New C1.Win.C1Input.C1Button()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.C1SuperLabel7 = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdEditToolbarButtonSaveAsPDF = New C1.Win.C1Input.C1Button()
        Me.C1DockingTabPage5 = New C1.Win.C1Command.C1DockingTabPage()
        Me.grpBatchModeRules = New System.Windows.Forms.GroupBox()
        Me.lblBatchModeRules = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdBatchModeEditRulePDFPortfolio = New C1.Win.C1Input.C1Button()
        Me.cmdBatchModeEditRuleMonolithic = New C1.Win.C1Input.C1Button()
        Me.grpPDFPortfolioConversions = New System.Windows.Forms.GroupBox()
        Me.lblPDFPortfolioConversions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdPDFPortfolioConversions = New C1.Win.C1Input.C1Button()
        Me.grpBatchMode = New System.Windows.Forms.GroupBox()
        Me.cmdProcessNow2 = New C1.Win.C1Input.C1Button()
        Me.lblSaveAlreadyReceivedEmails = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.frmGeneralConversions = New System.Windows.Forms.GroupBox()
        Me.lblGeneralConversionInstructions = New C1.Win.C1SuperTooltip.C1SuperLabel()
        Me.cmdGeneralConversions = New C1.Win.C1Input.C1Button()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.vsIndexTab1.SuspendLayout()
        Me.C1DockingTabPage1.SuspendLayout()
        Me.grpBackupRestore.SuspendLayout()
        CType(Me.cmdRestore, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBackup, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpGeneralOptions.SuspendLayout()
        Me.grpRules.SuspendLayout()
        CType(Me.cmdShowRules, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage2.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        CType(Me.cmdEditToolbarButtonSaveAsPDFPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.cmdEditToolbarButtonSaveAsPDF, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.C1DockingTabPage5.SuspendLayout()
        Me.grpBatchModeRules.SuspendLayout()
        CType(Me.cmdBatchModeEditRulePDFPortfolio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.cmdBatchModeEditRuleMonolithic, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpPDFPortfolioConversions.SuspendLayout()
        CType(Me.cmdPDFPortfolioConversions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grpBatchMode.SuspendLayout()
        CType(Me.cmdProcessNow2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frmGeneralConversions.SuspendLayout()
        CType(Me.cmdGeneralConversions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'vsIndexTab1
        '
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage1)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage2)
        Me.vsIndexTab1.Controls.Add(Me.C1DockingTabPage5)
        Me.vsIndexTab1.Location = New System.Drawing.Point(7, 6)
        Me.vsIndexTab1.Name = "vsIndexTab1"
        Me.vsIndexTab1.SelectedIndex = 4
        Me.vsIndexTab1.Size = New System.Drawing.Size(466, 362)
        Me.vsIndexTab1.TabIndex = 1
        Me.vsIndexTab1.TabsSpacing = 5
        Me.vsIndexTab1.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.vsIndexTab1.TabTextAlignment = System.Drawing.StringAlignment.Near
        Me.vsIndexTab1.VisualStyle = C1.Win.C1Command.VisualStyle.VS2010
        Me.vsIndexTab1.VisualStyleBase = C1.Win.C1Command.VisualStyle.VS2010
        '
        'C1DockingTabPage1
        '
        Me.C1DockingTabPage1.Controls.Add(Me.grpBackupRestore)
        Me.C1DockingTabPage1.Controls.Add(Me.grpGeneralOptions)
        Me.C1DockingTabPage1.Controls.Add(Me.grpRules)
        Me.C1DockingTabPage1.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage1.Name = "C1DockingTabPage1"
        Me.C1DockingTabPage1.Size = New System.Drawing.Size(464, 337)
        Me.C1DockingTabPage1.TabIndex = 0
        Me.C1DockingTabPage1.Text = "&Rules and Options"
        '
        'grpBackupRestore
        '
        Me.grpBackupRestore.Controls.Add(Me.cmdRestore)
        Me.grpBackupRestore.Controls.Add(Me.cmdBackup)
        Me.grpBackupRestore.Location = New System.Drawing.Point(10, 181)
        Me.grpBackupRestore.Name = "grpBackupRestore"
        Me.grpBackupRestore.Size = New System.Drawing.Size(444, 75)
        Me.grpBackupRestore.TabIndex = 14
        Me.grpBackupRestore.TabStop = False
        Me.grpBackupRestore.Text = "Backup/Restore Rules"
        Me.ToolTip1.SetToolTip(Me.grpBackupRestore, "Use this area to backup and Restore Rules")
        '
        'cmdRestore
        '
        Me.cmdRestore.Location = New System.Drawing.Point(238, 28)
        Me.cmdRestore.Name = "cmdRestore"
        Me.cmdRestore.Size = New System.Drawing.Size(121, 26)
        Me.cmdRestore.TabIndex = 9
        Me.cmdRestore.Text = "&Restore..."
        Me.ToolTip1.SetToolTip(Me.cmdRestore, "Use this to Restore users rule sets.")
        Me.cmdRestore.UseVisualStyleBackColor = True
        Me.cmdRestore.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'cmdBackup
        '
        Me.cmdBackup.Location = New System.Drawing.Point(91, 28)
        Me.cmdBackup.Name = "cmdBackup"
        Me.cmdBackup.Size = New System.Drawing.Size(121, 26)
        Me.cmdBackup.TabIndex = 8
        Me.cmdBackup.Text = "&Backup..."
        Me.ToolTip1.SetToolTip(Me.cmdBackup, "Use this to Backup users rule sets.")
        Me.cmdBackup.UseVisualStyleBackColor = True
        Me.cmdBackup.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'grpGeneralOptions
        '
        Me.grpGeneralOptions.Controls.Add(Me.chkExceptionsSuppressSuccessPromptsWanted)
        Me.grpGeneralOptions.Controls.Add(Me.chkExceptionSuppressWarningsWanted)
        Me.grpGeneralOptions.Location = New System.Drawing.Point(10, 88)
        Me.grpGeneralOptions.Name = "grpGeneralOptions"
        Me.grpGeneralOptions.Size = New System.Drawing.Size(444, 79)
        Me.grpGeneralOptions.TabIndex = 13
        Me.grpGeneralOptions.TabStop = False
        Me.grpGeneralOptions.Text = "General Options"
        Me.ToolTip1.SetToolTip(Me.grpGeneralOptions, "Use this area to disable prompts")
        '
        'chkExceptionsSuppressSuccessPromptsWanted
        '
        Me.chkExceptionsSuppressSuccessPromptsWanted.AutoSize = True
        Me.chkExceptionsSuppressSuccessPromptsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionsSuppressSuccessPromptsWanted.Location = New System.Drawing.Point(14, 43)
        Me.chkExceptionsSuppressSuccessPromptsWanted.Name = "chkExceptionsSuppressSuccessPromptsWanted"
        Me.chkExceptionsSuppressSuccessPromptsWanted.Size = New System.Drawing.Size(218, 17)
        Me.chkExceptionsSuppressSuccessPromptsWanted.TabIndex = 16
        Me.chkExceptionsSuppressSuccessPromptsWanted.Text = "Suppress successful conversion prompts"
        Me.chkExceptionsSuppressSuccessPromptsWanted.UseVisualStyleBackColor = True
        '
        'chkExceptionSuppressWarningsWanted
        '
        Me.chkExceptionSuppressWarningsWanted.AutoSize = True
        Me.chkExceptionSuppressWarningsWanted.ForeColor = System.Drawing.Color.Black
        Me.chkExceptionSuppressWarningsWanted.Location = New System.Drawing.Point(14, 24)
        Me.chkExceptionSuppressWarningsWanted.Name = "chkExceptionSuppressWarningsWanted"
        Me.chkExceptionSuppressWarningsWanted.Size = New System.Drawing.Size(150, 17)
        Me.chkExceptionSuppressWarningsWanted.TabIndex = 15
        Me.chkExceptionSuppressWarningsWanted.Text = "Suppress warning prompts"
        Me.chkExceptionSuppressWarningsWanted.UseVisualStyleBackColor = True
        '
        'grpRules
        '
        Me.grpRules.Controls.Add(Me.cmdShowRules)
        Me.grpRules.Controls.Add(Me.lblRulesInstructions)
        Me.grpRules.Location = New System.Drawing.Point(10, 10)
        Me.grpRules.Name = "grpRules"
        Me.grpRules.Size = New System.Drawing.Size(444, 64)
        Me.grpRules.TabIndex = 12
        Me.grpRules.TabStop = False
        Me.grpRules.Text = "Rules"
        '
        'cmdShowRules
        '
        Me.cmdShowRules.Location = New System.Drawing.Point(238, 21)
        Me.cmdShowRules.Name = "cmdShowRules"
        Me.cmdShowRules.Size = New System.Drawing.Size(173, 26)
        Me.cmdShowRules.TabIndex = 8
        Me.cmdShowRules.Text = "Show &Rules..."
        Me.ToolTip1.SetToolTip(Me.cmdShowRules, "Display rules management dialog.")
        Me.cmdShowRules.UseVisualStyleBackColor = True
        Me.cmdShowRules.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'lblRulesInstructions
        '
        Me.lblRulesInstructions.Location = New System.Drawing.Point(38, 18)
        Me.lblRulesInstructions.Name = "lblRulesInstructions"
        Me.lblRulesInstructions.Size = New System.Drawing.Size(167, 35)
        Me.lblRulesInstructions.TabIndex = 0
        Me.lblRulesInstructions.Text = "Create, edit, and delete your Save As PDF Pro rules:"
        Me.lblRulesInstructions.UseMnemonic = True
        '
        'C1DockingTabPage2
        '
        Me.C1DockingTabPage2.Controls.Add(Me.GroupBox4)
        Me.C1DockingTabPage2.Controls.Add(Me.GroupBox3)
        Me.C1DockingTabPage2.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage2.Name = "C1DockingTabPage2"
        Me.C1DockingTabPage2.Size = New System.Drawing.Size(464, 337)
        Me.C1DockingTabPage2.TabIndex = 1
        Me.C1DockingTabPage2.Text = "&Toolbar Button Options"
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.C1SuperLabel8)
        Me.GroupBox4.Controls.Add(Me.cmdEditToolbarButtonSaveAsPDFPortfolio)
        Me.GroupBox4.Location = New System.Drawing.Point(9, 127)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(444, 95)
        Me.GroupBox4.TabIndex = 16
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Save As PDF Portfolio Toolbar Button Options"
        '
        'C1SuperLabel8
        '
        Me.C1SuperLabel8.Location = New System.Drawing.Point(19, 33)
        Me.C1SuperLabel8.Name = "C1SuperLabel8"
        Me.C1SuperLabel8.Size = New System.Drawing.Size(191, 42)
        Me.C1SuperLabel8.TabIndex = 10
        Me.C1SuperLabel8.Text = "Edit the rule associated with the Save As PDF Portfolio toolbar button:"
        Me.C1SuperLabel8.UseMnemonic = True
        '
        'cmdEditToolbarButtonSaveAsPDFPortfolio
        '
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.Location = New System.Drawing.Point(222, 37)
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.Name = "cmdEditToolbarButtonSaveAsPDFPortfolio"
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.Size = New System.Drawing.Size(121, 26)
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.TabIndex = 9
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.Text = "&Edit..."
        Me.ToolTip1.SetToolTip(Me.cmdEditToolbarButtonSaveAsPDFPortfolio, "Edit the rule for Save As PDF Portfolio toolbar button")
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.UseVisualStyleBackColor = True
        Me.cmdEditToolbarButtonSaveAsPDFPortfolio.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.C1SuperLabel7)
        Me.GroupBox3.Controls.Add(Me.cmdEditToolbarButtonSaveAsPDF)
        Me.GroupBox3.Location = New System.Drawing.Point(9, 16)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(444, 95)
        Me.GroupBox3.TabIndex = 15
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Save As PDF Toolbar Button Options"
        '
        'C1SuperLabel7
        '
        Me.C1SuperLabel7.Location = New System.Drawing.Point(19, 33)
        Me.C1SuperLabel7.Name = "C1SuperLabel7"
        Me.C1SuperLabel7.Size = New System.Drawing.Size(167, 35)
        Me.C1SuperLabel7.TabIndex = 10
        Me.C1SuperLabel7.Text = "Edit the rule associated with the Save As PDF toolbar button:"
        Me.C1SuperLabel7.UseMnemonic = True
        '
        'cmdEditToolbarButtonSaveAsPDF
        '
        Me.cmdEditToolbarButtonSaveAsPDF.Location = New System.Drawing.Point(222, 37)
        Me.cmdEditToolbarButtonSaveAsPDF.Name = "cmdEditToolbarButtonSaveAsPDF"
        Me.cmdEditToolbarButtonSaveAsPDF.Size = New System.Drawing.Size(121, 26)
        Me.cmdEditToolbarButtonSaveAsPDF.TabIndex = 9
        Me.cmdEditToolbarButtonSaveAsPDF.Text = "&Edit..."
        Me.ToolTip1.SetToolTip(Me.cmdEditToolbarButtonSaveAsPDF, "Edit the rule for Save As PDF toolbar button")
        Me.cmdEditToolbarButtonSaveAsPDF.UseVisualStyleBackColor = True
        Me.cmdEditToolbarButtonSaveAsPDF.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007
        '
        'C1DockingTabPage5
        '
        Me.C1DockingTabPage5.Controls.Add(Me.grpBatchModeRules)
        Me.C1DockingTabPage5.Controls.Add(Me.grpPDFPortfolioConversions)
        Me.C1DockingTabPage5.Controls.Add(Me.grpBatchMode)
        Me.C1DockingTabPage5.Controls.Add(Me.frmGeneralConversions)
        Me.C1DockingTabPage5.Location = New System.Drawing.Point(1, 24)
        Me.C1DockingTabPage5.Name = "C1DockingTabPage5"
        Me.C1DockingTabPage5.Size = New System.Drawing.Size(464, 337)
        Me.C1DockingTabPage5.TabIndex = 5
        Me.C1DockingTabPage5.Text = "&Batch Operations"
        '
        'grpBatchModeRules
        '
        Me.grpBatchModeRules.Controls.Add(Me.lblBatchModeRules)
        Me.grpBatchModeRules.Controls.Add(Me.cmdBatchModeEditRulePDFPortfolio)
        Me.grpBatchModeRules.Controls.Add(Me.cmdBatchModeEditRuleMonolithic)
        Me.grpBatchModeRules.Location = New System.Drawing.Point(3, 202)
        Me.grpBatchModeRules.Name = "grpBatchModeRules"
        Me.grpBatchModeRules.Size = New System.Drawing.Size(451, 80)
        Me.grpBatchModeRules.TabIndex = 23
        Me.grpBatchModeRules.TabStop = False
        Me.grpBatchModeRules.Text = "Batch Mode Rules"
        '
        'lblBatchModeRules
        '
        Me.lblBatchModeRules.ForeColor = System.Drawing.Color.Black
        Me.lblBatchModeRules.Location = New System.Drawing.Point(14, 17)
        Me.lblBatchModeRules.Name = "lblBatchModeRules"
        Me.lblBatchModeRules.Size = New System.Drawing.Size(190, 49)
        Me.lblBatchModeRules.TabIndex = 22
        Me.lblBatchModeRules.Text = "Edit the default options when using either of the above two general conversion bu" & _
    "ttons:"
        Me.lblBatchModeRules.UseMnemonic = True
        '
        'cmdBatchModeEditRulePDFPortfolio
        '
        Me.cmdBatchModeEditRulePDFPortfolio.Location = New System.Drawing.Point(209, 45)
        Me.cmdBatchModeEditRulePDFPortfolio.Name = "cmdBatchModeEditRulePDFPortfolio"
        Me.cmdBatchModeEditRulePDFPortfolio.Size = New System.Drawing.Size(226, 22)
        Me.cmdBatchModeEditRulePDFPortfolio.TabIndex = 2
        Me.cmdBatchModeEditRulePDFPortfolio.Text = "&Edit PDF Portfolio Conversion Rule..."
        Me.ToolTip1.SetToolTip(Me.cmdBatchModeEditRulePDFPortfolio, "Edit the rule for Convert Windows Files To PDF Portfolio button")
        Me.cmdBatchModeEditRulePDFPortfolio.UseVisualStyleBackColor = True
        '
        'cmdBatchModeEditRuleMonolithic
        '
        Me.cmdBatchModeEditRuleMonolithic.Location = New System.Drawing.Point(208, 17)
        Me.cmdBatchModeEditRuleMonolithic.Name = "cmdBatchModeEditRuleMonolithic"
        Me.cmdBatchModeEditRuleMonolithic.Size = New System.Drawing.Size(226, 22)
        Me.cmdBatchModeEditRuleMonolithic.TabIndex = 1
        Me.cmdBatchModeEditRuleMonolithic.Text = "Edit &Monolithic Conversion Rule..."
        Me.ToolTip1.SetToolTip(Me.cmdBatchModeEditRuleMonolithic, "Edit the rule for Convert Windows Files To One PDF File button")
        Me.cmdBatchModeEditRuleMonolithic.UseVisualStyleBackColor = True
        '
        'grpPDFPortfolioConversions
        '
        Me.grpPDFPortfolioConversions.Controls.Add(Me.lblPDFPortfolioConversions)
        Me.grpPDFPortfolioConversions.Controls.Add(Me.cmdPDFPortfolioConversions)
        Me.grpPDFPortfolioConversions.Location = New System.Drawing.Point(3, 106)
        Me.grpPDFPortfolioConversions.Name = "grpPDFPortfolioConversions"
        Me.grpPDFPortfolioConversions.Size = New System.Drawing.Size(451, 95)
        Me.grpPDFPortfolioConversions.TabIndex = 22
        Me.grpPDFPortfolioConversions.TabStop = False
        Me.grpPDFPortfolioConversions.Text = "General PDF Portfolio Conversions"
        '
        'lblPDFPortfolioConversions
        '
        Me.lblPDFPortfolioConversions.ForeColor = System.Drawing.Color.Black
        Me.lblPDFPortfolioConversions.Location = New System.Drawing.Point(13, 22)
        Me.lblPDFPortfolioConversions.Name = "lblPDFPortfolioConversions"
        Me.lblPDFPortfolioConversions.Size = New System.Drawing.Size(426, 35)
        Me.lblPDFPortfolioConversions.TabIndex = 21
        Me.lblPDFPortfolioConversions.Text = "Use this tool to append already existing files (of any type) in your Windows fold" & _
    "ers to a PDF Portfolio:"
        Me.lblPDFPortfolioConversions.UseMnemonic = True
        '
        'cmdPDFPortfolioConversions
        '
        Me.cmdPDFPortfolioConversions.Location = New System.Drawing.Point(73, 61)
        Me.cmdPDFPortfolioConversions.Name = "cmdPDFPortfolioConversions"
        Me.cmdPDFPortfolioConversions.Size = New System.Drawing.Size(278, 22)
        Me.cmdPDFPortfolioConversions.TabIndex = 20
        Me.cmdPDFPortfolioConversions.Text = "C&onvert Windows Files To PDF Portfolio"
        Me.ToolTip1.SetToolTip(Me.cmdPDFPortfolioConversions, "Converts file to Portfolio PDF using Portfolio Rule.")
        Me.cmdPDFPortfolioConversions.UseVisualStyleBackColor = True
        '
        'grpBatchMode
        '
        Me.grpBatchMode.Controls.Add(Me.cmdProcessNow2)
        Me.grpBatchMode.Controls.Add(Me.lblSaveAlreadyReceivedEmails)
        Me.grpBatchMode.Location = New System.Drawing.Point(7, 287)
        Me.grpBatchMode.Name = "grpBatchMode"
        Me.grpBatchMode.Size = New System.Drawing.Size(447, 42)
        Me.grpBatchMode.TabIndex = 21
        Me.grpBatchMode.TabStop = False
        Me.grpBatchMode.Text = "Batch Mode"
        '
        'cmdProcessNow2
        '
        Me.cmdProcessNow2.Location = New System.Drawing.Point(304, 12)
        Me.cmdProcessNow2.Name = "cmdProcessNow2"
        Me.cmdProcessNow2.Size = New System.Drawing.Size(106, 22)
        Me.cmdProcessNow2.TabIndex = 1
        Me.cmdProcessNow2.Text = "&Process Now..."
        Me.ToolTip1.SetToolTip(Me.cmdProcessNow2, "Click this button to process emails in the folders")
        Me.cmdProcessNow2.UseVisualStyleBackColor = True
        '
        'lblSaveAlreadyReceivedEmails
        '
        Me.lblSaveAlreadyReceivedEmails.ForeColor = System.Drawing.Color.Black
        Me.lblSaveAlreadyReceivedEmails.Location = New System.Drawing.Point(26, 12)
        Me.lblSaveAlreadyReceivedEmails.Name = "lblSaveAlreadyReceivedEmails"
        Me.lblSaveAlreadyReceivedEmails.Size = New System.Drawing.Size(206, 22)
        Me.lblSaveAlreadyReceivedEmails.TabIndex = 0
        Me.lblSaveAlreadyReceivedEmails.Text = "Convert already received emails:"
        Me.lblSaveAlreadyReceivedEmails.UseMnemonic = True
        '
        'frmGeneralConversions
        '
        Me.frmGeneralConversions.Controls.Add(Me.lblGeneralConversionInstructions)
        Me.frmGeneralConversions.Controls.Add(Me.cmdGeneralConversions)
        Me.frmGeneralConversions.Location = New System.Drawing.Point(3, 8)
        Me.frmGeneralConversions.Name = "frmGeneralConversions"
        Me.frmGeneralConversions.Size = New System.Drawing.Size(451, 96)
        Me.frmGeneralConversions.TabIndex = 20
        Me.frmGeneralConversions.TabStop = False
        Me.frmGeneralConversions.Text = "General Monolithic Conversions"
        '
        'lblGeneralConversionInstructions
        '
        Me.lblGeneralConversionInstructions.ForeColor = System.Drawing.Color.Black
        Me.lblGeneralConversionInstructions.Location = New System.Drawing.Point(13, 24)
        Me.lblGeneralConversionInstructions.Name = "lblGeneralConversionInstructions"
        Me.lblGeneralConversionInstructions.Size = New System.Drawing.Size(421, 37)
        Me.lblGeneralConversionInstructions.TabIndex = 21
        Me.lblGeneralConversionInstructions.Text = "Use this tool to append already existing files DOCX, PDF,BMP, JPEG, PNG and TIFF t" & _
    "o a PDF file:"
        Me.lblGeneralConversionInstructions.UseMnemonic = True
        '
        'cmdGeneralConversions
        '
        Me.cmdGeneralConversions.Location = New System.Drawing.Point(73, 64)
        Me.cmdGeneralConversions.Name = "cmdGeneralConversions"
        Me.cmdGeneralConversions.Size = New System.Drawing.Size(278, 22)
        Me.cmdGeneralConversions.TabIndex = 20
        Me.cmdGeneralConversions.Text = "&Convert Windows Files To One PDF File"
        Me.ToolTip1.SetToolTip(Me.cmdGeneralConversions, "Converts file to PDF using Monolithic Rule.")
        Me.cmdGeneralConversions.UseVisualStyleBackColor = True
        '
        'UC1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(241, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.Controls.Add(Me.vsIndexTab1)
        Me.Name = "UC1"
        Me.Size = New System.Drawing.Size(500, 400)
        CType(Me.vsIndexTab1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.vsIndexTab1.ResumeLayout(False)
        Me.C1DockingTabPage1.ResumeLayout(False)
        Me.grpBackupRestore.ResumeLayout(False)
        CType(Me.cmdRestore, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBackup, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpGeneralOptions.ResumeLayout(False)
        Me.grpGeneralOptions.PerformLayout()
        Me.grpRules.ResumeLayout(False)
        CType(Me.cmdShowRules, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage2.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.cmdEditToolbarButtonSaveAsPDFPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        CType(Me.cmdEditToolbarButtonSaveAsPDF, System.ComponentModel.ISupportInitialize).EndInit()
        Me.C1DockingTabPage5.ResumeLayout(False)
        Me.grpBatchModeRules.ResumeLayout(False)
        CType(Me.cmdBatchModeEditRulePDFPortfolio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.cmdBatchModeEditRuleMonolithic, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpPDFPortfolioConversions.ResumeLayout(False)
        CType(Me.cmdPDFPortfolioConversions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grpBatchMode.ResumeLayout(False)
        CType(Me.cmdProcessNow2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frmGeneralConversions.ResumeLayout(False)
        CType(Me.cmdGeneralConversions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents vsIndexTab1 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents C1DockingTabPage1 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage2 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents C1DockingTabPage5 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents frmGeneralConversions As GroupBox
    Friend WithEvents lblGeneralConversionInstructions As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdGeneralConversions As C1.Win.C1Input.C1Button
    Friend WithEvents grpBackupRestore As GroupBox
    Friend WithEvents cmdRestore As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBackup As C1.Win.C1Input.C1Button
    Friend WithEvents grpGeneralOptions As GroupBox
    Friend WithEvents grpRules As GroupBox
    Friend WithEvents cmdShowRules As C1.Win.C1Input.C1Button
    Friend WithEvents lblRulesInstructions As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents GroupBox4 As GroupBox
    Friend WithEvents C1SuperLabel8 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdEditToolbarButtonSaveAsPDFPortfolio As C1.Win.C1Input.C1Button
    Friend WithEvents GroupBox3 As GroupBox
    Friend WithEvents C1SuperLabel7 As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdEditToolbarButtonSaveAsPDF As C1.Win.C1Input.C1Button
    Friend WithEvents grpPDFPortfolioConversions As GroupBox
    Friend WithEvents lblPDFPortfolioConversions As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdPDFPortfolioConversions As C1.Win.C1Input.C1Button
    Friend WithEvents grpBatchMode As GroupBox
    Friend WithEvents cmdProcessNow2 As C1.Win.C1Input.C1Button
    Friend WithEvents lblSaveAlreadyReceivedEmails As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents chkExceptionsSuppressSuccessPromptsWanted As CheckBox
    Friend WithEvents chkExceptionSuppressWarningsWanted As CheckBox
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents grpBatchModeRules As GroupBox
    Friend WithEvents lblBatchModeRules As C1.Win.C1SuperTooltip.C1SuperLabel
    Friend WithEvents cmdBatchModeEditRulePDFPortfolio As C1.Win.C1Input.C1Button
    Friend WithEvents cmdBatchModeEditRuleMonolithic As C1.Win.C1Input.C1Button
    Friend WithEvents ToolTip1 As ToolTip
End Class
