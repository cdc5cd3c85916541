<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmTimerConfiguration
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTimerConfiguration))
		Me.Frame2 = New System.Windows.Forms.GroupBox()
		Me.TabInterval = New C1.Win.C1Command.C1DockingTab()
		Me.TabPageDaily = New C1.Win.C1Command.C1DockingTabPage()
		Me.dtpDailyTime = New System.Windows.Forms.DateTimePicker()
		Me.Label1 = New System.Windows.Forms.Label()
		Me.optDailyWeekday = New System.Windows.Forms.RadioButton()
		Me.chkRepeatDaily = New System.Windows.Forms.CheckBox()
		Me.lblDailyDay = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.txtDailyOccurrence = New C1.Win.C1Input.C1TextBox()
		Me.optDailyDay = New System.Windows.Forms.RadioButton()
		Me.TabPageWeekly = New C1.Win.C1Command.C1DockingTabPage()
		Me.dtpWeekyTime = New System.Windows.Forms.DateTimePicker()
		Me.Label2 = New System.Windows.Forms.Label()
		Me.lblWeeklyEvery = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.chkRepeatWeekly = New System.Windows.Forms.CheckBox()
		Me.chkWeekWednesday = New System.Windows.Forms.CheckBox()
		Me.chkWeekThursday = New System.Windows.Forms.CheckBox()
		Me.chkWeekMonday = New System.Windows.Forms.CheckBox()
		Me.chkWeekFriday = New System.Windows.Forms.CheckBox()
		Me.chkWeekTuesday = New System.Windows.Forms.CheckBox()
		Me.chkWeekSunday = New System.Windows.Forms.CheckBox()
		Me.chkWeekSaturday = New System.Windows.Forms.CheckBox()
		Me.lblWeeklyWeeksOn = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.txtWeekOccurrence = New C1.Win.C1Input.C1TextBox()
		Me.TabPageMonthly = New C1.Win.C1Command.C1DockingTabPage()
		Me.dtpMonthyTime = New System.Windows.Forms.DateTimePicker()
		Me.Label3 = New System.Windows.Forms.Label()
		Me.lblMonthlyDays = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.txtMonthlyAdjustment = New C1.Win.C1Input.C1TextBox()
		Me.lblMonthlyPlusMinus = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.cboMonthDay = New System.Windows.Forms.ComboBox()
		Me.cboMonthWeekday = New System.Windows.Forms.ComboBox()
		Me.cboMonthWeekdayOccurrence = New System.Windows.Forms.ComboBox()
		Me.lblMonthlyRegen2 = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.txtMonthOccurrence = New C1.Win.C1Input.C1TextBox()
		Me.lblMonthlyRegen = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.Label10 = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.optMonthDay = New System.Windows.Forms.RadioButton()
		Me.Label11 = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.optMonthWeekday = New System.Windows.Forms.RadioButton()
		Me.chkRepeatMonthly = New System.Windows.Forms.CheckBox()
		Me.TabPageYearly = New C1.Win.C1Command.C1DockingTabPage()
		Me.lblYearlyDays = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.txtYearlyAdjustment = New C1.Win.C1Input.C1TextBox()
		Me.lblYearlyPlusMinus = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.cboYearDayMonth = New System.Windows.Forms.ComboBox()
		Me.cboYearWeekday = New System.Windows.Forms.ComboBox()
		Me.cboYearDayOccurrence = New System.Windows.Forms.ComboBox()
		Me.cboYearDateMonth = New System.Windows.Forms.ComboBox()
		Me.cboYearDate = New System.Windows.Forms.ComboBox()
		Me.Label13 = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.Label12 = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.optYearDay = New System.Windows.Forms.RadioButton()
		Me.optYearDate = New System.Windows.Forms.RadioButton()
		Me.chkRepeatYearly = New System.Windows.Forms.CheckBox()
		Me.TabPageHourly = New C1.Win.C1Command.C1DockingTabPage()
		Me.dtpHourlyTime = New System.Windows.Forms.DateTimePicker()
		Me.Label4 = New System.Windows.Forms.Label()
		Me.lblHourlyEmailOccursEvery = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.lblHourlyHours = New C1.Win.C1SuperTooltip.C1SuperLabel()
		Me.txtHourlyOccurrence = New C1.Win.C1Input.C1TextBox()
		Me.chkRepeatHourly = New System.Windows.Forms.CheckBox()
		Me.cmdCancel = New C1.Win.C1Input.C1Button()
		Me.cmdOk = New C1.Win.C1Input.C1Button()
		Me.Frame2.SuspendLayout()
		CType(Me.TabInterval, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabInterval.SuspendLayout()
		Me.TabPageDaily.SuspendLayout()
		CType(Me.txtDailyOccurrence, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPageWeekly.SuspendLayout()
		CType(Me.txtWeekOccurrence, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPageMonthly.SuspendLayout()
		CType(Me.txtMonthlyAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.txtMonthOccurrence, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPageYearly.SuspendLayout()
		CType(Me.txtYearlyAdjustment, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.TabPageHourly.SuspendLayout()
		CType(Me.txtHourlyOccurrence, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).BeginInit()
		CType(Me.cmdOk, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'Frame2
		'
		Me.Frame2.Controls.Add(Me.TabInterval)
		Me.Frame2.Location = New System.Drawing.Point(12, 12)
		Me.Frame2.Name = "Frame2"
		Me.Frame2.Size = New System.Drawing.Size(570, 186)
		Me.Frame2.TabIndex = 7
		Me.Frame2.TabStop = False
		Me.Frame2.Text = "Repeat Interval"
		'
		'TabInterval
		'
		Me.TabInterval.Controls.Add(Me.TabPageDaily)
		Me.TabInterval.Controls.Add(Me.TabPageWeekly)
		Me.TabInterval.Controls.Add(Me.TabPageMonthly)
		Me.TabInterval.Controls.Add(Me.TabPageYearly)
		Me.TabInterval.Controls.Add(Me.TabPageHourly)
		Me.TabInterval.Location = New System.Drawing.Point(18, 16)
		Me.TabInterval.Name = "TabInterval"
		Me.TabInterval.SelectedIndex = 0
		Me.TabInterval.Size = New System.Drawing.Size(533, 164)
		Me.TabInterval.TabIndex = 17
		Me.TabInterval.TabsSpacing = 5
		Me.TabInterval.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
		Me.TabInterval.VisualStyle = C1.Win.C1Command.VisualStyle.Office2010Blue
        Me.TabInterval.VisualStyleBase = C1.Win.C1Command.VisualStyle.Office2010Blue
        '
        'TabPageDaily
        '
        Me.TabPageDaily.BackColor = System.Drawing.SystemColors.Control
		Me.TabPageDaily.Controls.Add(Me.dtpDailyTime)
		Me.TabPageDaily.Controls.Add(Me.Label1)
		Me.TabPageDaily.Controls.Add(Me.optDailyWeekday)
		Me.TabPageDaily.Controls.Add(Me.chkRepeatDaily)
		Me.TabPageDaily.Controls.Add(Me.lblDailyDay)
		Me.TabPageDaily.Controls.Add(Me.txtDailyOccurrence)
		Me.TabPageDaily.Controls.Add(Me.optDailyDay)
		Me.TabPageDaily.Location = New System.Drawing.Point(1, 24)
		Me.TabPageDaily.Name = "TabPageDaily"
		Me.TabPageDaily.Size = New System.Drawing.Size(531, 139)
		Me.TabPageDaily.TabIndex = 0
		Me.TabPageDaily.Text = "Daily"
		'
		'dtpDailyTime
		'
		Me.dtpDailyTime.CustomFormat = "HHmmss"
		Me.dtpDailyTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.dtpDailyTime.Location = New System.Drawing.Point(304, 11)
		Me.dtpDailyTime.Name = "dtpDailyTime"
		Me.dtpDailyTime.ShowUpDown = True
		Me.dtpDailyTime.Size = New System.Drawing.Size(112, 20)
		Me.dtpDailyTime.TabIndex = 26
		'
		'Label1
		'
		Me.Label1.AutoSize = True
		Me.Label1.Location = New System.Drawing.Point(265, 15)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(33, 13)
		Me.Label1.TabIndex = 25
		Me.Label1.Text = "Time:"
		'
		'optDailyWeekday
		'
		Me.optDailyWeekday.AutoSize = True
		Me.optDailyWeekday.Location = New System.Drawing.Point(32, 82)
		Me.optDailyWeekday.Name = "optDailyWeekday"
		Me.optDailyWeekday.Size = New System.Drawing.Size(160, 17)
		Me.optDailyWeekday.TabIndex = 21
		Me.optDailyWeekday.TabStop = True
		Me.optDailyWeekday.Text = "Email occurs every weekday"
		Me.optDailyWeekday.UseVisualStyleBackColor = True
		'
		'chkRepeatDaily
		'
		Me.chkRepeatDaily.AutoSize = True
		Me.chkRepeatDaily.Location = New System.Drawing.Point(10, 11)
		Me.chkRepeatDaily.Name = "chkRepeatDaily"
		Me.chkRepeatDaily.Size = New System.Drawing.Size(164, 17)
		Me.chkRepeatDaily.TabIndex = 0
		Me.chkRepeatDaily.Text = "Email repeats on a daily basis"
		Me.chkRepeatDaily.UseVisualStyleBackColor = True
		'
		'lblDailyDay
		'
		Me.lblDailyDay.Location = New System.Drawing.Point(180, 44)
		Me.lblDailyDay.Name = "lblDailyDay"
		Me.lblDailyDay.Size = New System.Drawing.Size(34, 20)
		Me.lblDailyDay.TabIndex = 19
		Me.lblDailyDay.Text = "day(s)"
		Me.lblDailyDay.UseMnemonic = True
		'
		'txtDailyOccurrence
		'
		Me.txtDailyOccurrence.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
		Me.txtDailyOccurrence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtDailyOccurrence.Location = New System.Drawing.Point(151, 44)
		Me.txtDailyOccurrence.Name = "txtDailyOccurrence"
		Me.txtDailyOccurrence.Size = New System.Drawing.Size(22, 18)
		Me.txtDailyOccurrence.TabIndex = 1
		Me.txtDailyOccurrence.Tag = Nothing
		Me.txtDailyOccurrence.TextDetached = True
		'
		'optDailyDay
		'
		Me.optDailyDay.AutoSize = True
		Me.optDailyDay.Location = New System.Drawing.Point(32, 45)
		Me.optDailyDay.Name = "optDailyDay"
		Me.optDailyDay.Size = New System.Drawing.Size(114, 17)
		Me.optDailyDay.TabIndex = 17
		Me.optDailyDay.TabStop = True
		Me.optDailyDay.Text = "Email occurs every"
		Me.optDailyDay.UseVisualStyleBackColor = True
		'
		'TabPageWeekly
		'
		Me.TabPageWeekly.BackColor = System.Drawing.SystemColors.Control
		Me.TabPageWeekly.Controls.Add(Me.dtpWeekyTime)
		Me.TabPageWeekly.Controls.Add(Me.Label2)
		Me.TabPageWeekly.Controls.Add(Me.lblWeeklyEvery)
		Me.TabPageWeekly.Controls.Add(Me.chkRepeatWeekly)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekWednesday)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekThursday)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekMonday)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekFriday)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekTuesday)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekSunday)
		Me.TabPageWeekly.Controls.Add(Me.chkWeekSaturday)
		Me.TabPageWeekly.Controls.Add(Me.lblWeeklyWeeksOn)
		Me.TabPageWeekly.Controls.Add(Me.txtWeekOccurrence)
		Me.TabPageWeekly.Location = New System.Drawing.Point(1, 24)
		Me.TabPageWeekly.Name = "TabPageWeekly"
		Me.TabPageWeekly.Size = New System.Drawing.Size(531, 139)
		Me.TabPageWeekly.TabIndex = 1
		Me.TabPageWeekly.Text = "Weekly"
		'
		'dtpWeekyTime
		'
		Me.dtpWeekyTime.CustomFormat = "HHmmss"
		Me.dtpWeekyTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.dtpWeekyTime.Location = New System.Drawing.Point(327, 11)
		Me.dtpWeekyTime.Name = "dtpWeekyTime"
		Me.dtpWeekyTime.ShowUpDown = True
		Me.dtpWeekyTime.Size = New System.Drawing.Size(112, 20)
		Me.dtpWeekyTime.TabIndex = 36
		'
		'Label2
		'
		Me.Label2.AutoSize = True
		Me.Label2.Location = New System.Drawing.Point(288, 15)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(33, 13)
		Me.Label2.TabIndex = 35
		Me.Label2.Text = "Time:"
		'
		'lblWeeklyEvery
		'
		Me.lblWeeklyEvery.Location = New System.Drawing.Point(33, 41)
		Me.lblWeeklyEvery.Name = "lblWeeklyEvery"
		Me.lblWeeklyEvery.Size = New System.Drawing.Size(47, 20)
		Me.lblWeeklyEvery.TabIndex = 34
		Me.lblWeeklyEvery.Text = "Every"
		Me.lblWeeklyEvery.UseMnemonic = True
		'
		'chkRepeatWeekly
		'
		Me.chkRepeatWeekly.AutoSize = True
		Me.chkRepeatWeekly.Location = New System.Drawing.Point(10, 11)
		Me.chkRepeatWeekly.Name = "chkRepeatWeekly"
		Me.chkRepeatWeekly.Size = New System.Drawing.Size(176, 17)
		Me.chkRepeatWeekly.TabIndex = 33
		Me.chkRepeatWeekly.Text = "Email repeats on a weekly basis"
		Me.chkRepeatWeekly.UseVisualStyleBackColor = True
		'
		'chkWeekWednesday
		'
		Me.chkWeekWednesday.AutoSize = True
		Me.chkWeekWednesday.Location = New System.Drawing.Point(210, 70)
		Me.chkWeekWednesday.Name = "chkWeekWednesday"
		Me.chkWeekWednesday.Size = New System.Drawing.Size(83, 17)
		Me.chkWeekWednesday.TabIndex = 28
		Me.chkWeekWednesday.Text = "Wednesday"
		Me.chkWeekWednesday.UseVisualStyleBackColor = True
		'
		'chkWeekThursday
		'
		Me.chkWeekThursday.AutoSize = True
		Me.chkWeekThursday.Location = New System.Drawing.Point(50, 90)
		Me.chkWeekThursday.Name = "chkWeekThursday"
		Me.chkWeekThursday.Size = New System.Drawing.Size(70, 17)
		Me.chkWeekThursday.TabIndex = 25
		Me.chkWeekThursday.Text = "Thursday"
		Me.chkWeekThursday.UseVisualStyleBackColor = True
		'
		'chkWeekMonday
		'
		Me.chkWeekMonday.AutoSize = True
		Me.chkWeekMonday.Location = New System.Drawing.Point(50, 70)
		Me.chkWeekMonday.Name = "chkWeekMonday"
		Me.chkWeekMonday.Size = New System.Drawing.Size(64, 17)
		Me.chkWeekMonday.TabIndex = 24
		Me.chkWeekMonday.Text = "Monday"
		Me.chkWeekMonday.UseVisualStyleBackColor = True
		'
		'chkWeekFriday
		'
		Me.chkWeekFriday.AutoSize = True
		Me.chkWeekFriday.Location = New System.Drawing.Point(130, 90)
		Me.chkWeekFriday.Name = "chkWeekFriday"
		Me.chkWeekFriday.Size = New System.Drawing.Size(54, 17)
		Me.chkWeekFriday.TabIndex = 27
		Me.chkWeekFriday.Text = "Friday"
		Me.chkWeekFriday.UseVisualStyleBackColor = True
		'
		'chkWeekTuesday
		'
		Me.chkWeekTuesday.AutoSize = True
		Me.chkWeekTuesday.Location = New System.Drawing.Point(130, 70)
		Me.chkWeekTuesday.Name = "chkWeekTuesday"
		Me.chkWeekTuesday.Size = New System.Drawing.Size(67, 17)
		Me.chkWeekTuesday.TabIndex = 26
		Me.chkWeekTuesday.Text = "Tuesday"
		Me.chkWeekTuesday.UseVisualStyleBackColor = True
		'
		'chkWeekSunday
		'
		Me.chkWeekSunday.AutoSize = True
		Me.chkWeekSunday.Location = New System.Drawing.Point(327, 90)
		Me.chkWeekSunday.Name = "chkWeekSunday"
		Me.chkWeekSunday.Size = New System.Drawing.Size(62, 17)
		Me.chkWeekSunday.TabIndex = 30
		Me.chkWeekSunday.Text = "Sunday"
		Me.chkWeekSunday.UseVisualStyleBackColor = True
		'
		'chkWeekSaturday
		'
		Me.chkWeekSaturday.AutoSize = True
		Me.chkWeekSaturday.Location = New System.Drawing.Point(327, 70)
		Me.chkWeekSaturday.Name = "chkWeekSaturday"
		Me.chkWeekSaturday.Size = New System.Drawing.Size(68, 17)
		Me.chkWeekSaturday.TabIndex = 29
		Me.chkWeekSaturday.Text = "Saturday"
		Me.chkWeekSaturday.UseVisualStyleBackColor = True
		'
		'lblWeeklyWeeksOn
		'
		Me.lblWeeklyWeeksOn.Location = New System.Drawing.Point(107, 41)
		Me.lblWeeklyWeeksOn.Name = "lblWeeklyWeeksOn"
		Me.lblWeeklyWeeksOn.Size = New System.Drawing.Size(66, 20)
		Me.lblWeeklyWeeksOn.TabIndex = 32
		Me.lblWeeklyWeeksOn.Text = "week(s) on:"
		Me.lblWeeklyWeeksOn.UseMnemonic = True
		'
		'txtWeekOccurrence
		'
		Me.txtWeekOccurrence.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
		Me.txtWeekOccurrence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtWeekOccurrence.Location = New System.Drawing.Point(80, 43)
		Me.txtWeekOccurrence.Name = "txtWeekOccurrence"
		Me.txtWeekOccurrence.Size = New System.Drawing.Size(22, 18)
		Me.txtWeekOccurrence.TabIndex = 23
		Me.txtWeekOccurrence.Tag = Nothing
		Me.txtWeekOccurrence.TextDetached = True
		'
		'TabPageMonthly
		'
		Me.TabPageMonthly.BackColor = System.Drawing.SystemColors.Control
		Me.TabPageMonthly.Controls.Add(Me.dtpMonthyTime)
		Me.TabPageMonthly.Controls.Add(Me.Label3)
		Me.TabPageMonthly.Controls.Add(Me.lblMonthlyDays)
		Me.TabPageMonthly.Controls.Add(Me.txtMonthlyAdjustment)
		Me.TabPageMonthly.Controls.Add(Me.lblMonthlyPlusMinus)
		Me.TabPageMonthly.Controls.Add(Me.cboMonthDay)
		Me.TabPageMonthly.Controls.Add(Me.cboMonthWeekday)
		Me.TabPageMonthly.Controls.Add(Me.cboMonthWeekdayOccurrence)
		Me.TabPageMonthly.Controls.Add(Me.lblMonthlyRegen2)
		Me.TabPageMonthly.Controls.Add(Me.txtMonthOccurrence)
		Me.TabPageMonthly.Controls.Add(Me.lblMonthlyRegen)
		Me.TabPageMonthly.Controls.Add(Me.Label10)
		Me.TabPageMonthly.Controls.Add(Me.optMonthDay)
		Me.TabPageMonthly.Controls.Add(Me.Label11)
		Me.TabPageMonthly.Controls.Add(Me.optMonthWeekday)
		Me.TabPageMonthly.Controls.Add(Me.chkRepeatMonthly)
		Me.TabPageMonthly.Location = New System.Drawing.Point(1, 24)
		Me.TabPageMonthly.Name = "TabPageMonthly"
		Me.TabPageMonthly.Size = New System.Drawing.Size(531, 139)
		Me.TabPageMonthly.TabIndex = 2
		Me.TabPageMonthly.Text = "Monthly"
		'
		'dtpMonthyTime
		'
		Me.dtpMonthyTime.CustomFormat = "HHmmss"
		Me.dtpMonthyTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
		Me.dtpMonthyTime.Location = New System.Drawing.Point(322, 11)
		Me.dtpMonthyTime.Name = "dtpMonthyTime"
		Me.dtpMonthyTime.ShowUpDown = True
		Me.dtpMonthyTime.Size = New System.Drawing.Size(112, 20)
		Me.dtpMonthyTime.TabIndex = 48
		'
		'Label3
		'
		Me.Label3.AutoSize = True
		Me.Label3.Location = New System.Drawing.Point(283, 15)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(33, 13)
		Me.Label3.TabIndex = 47
		Me.Label3.Text = "Time:"
		'
		'lblMonthlyDays
		'
		Me.lblMonthlyDays.Location = New System.Drawing.Point(249, 112)
		Me.lblMonthlyDays.Name = "lblMonthlyDays"
		Me.lblMonthlyDays.Size = New System.Drawing.Size(34, 20)
		Me.lblMonthlyDays.TabIndex = 46
		Me.lblMonthlyDays.Text = "day(s)"
		Me.lblMonthlyDays.UseMnemonic = True
		'
		'txtMonthlyAdjustment
		'
		Me.txtMonthlyAdjustment.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
		Me.txtMonthlyAdjustment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMonthlyAdjustment.Location = New System.Drawing.Point(220, 112)
		Me.txtMonthlyAdjustment.Name = "txtMonthlyAdjustment"
		Me.txtMonthlyAdjustment.Size = New System.Drawing.Size(22, 18)
		Me.txtMonthlyAdjustment.TabIndex = 45
		Me.txtMonthlyAdjustment.Tag = Nothing
		Me.txtMonthlyAdjustment.TextDetached = True
		'
		'lblMonthlyPlusMinus
		'
		Me.lblMonthlyPlusMinus.Location = New System.Drawing.Point(148, 112)
		Me.lblMonthlyPlusMinus.Name = "lblMonthlyPlusMinus"
		Me.lblMonthlyPlusMinus.Size = New System.Drawing.Size(59, 19)
		Me.lblMonthlyPlusMinus.TabIndex = 44
		Me.lblMonthlyPlusMinus.Text = "Plus/Minus"
		Me.lblMonthlyPlusMinus.UseMnemonic = True
		'
		'cboMonthDay
		'
		Me.cboMonthDay.FormattingEnabled = True
		Me.cboMonthDay.Location = New System.Drawing.Point(112, 60)
		Me.cboMonthDay.Name = "cboMonthDay"
		Me.cboMonthDay.Size = New System.Drawing.Size(44, 21)
		Me.cboMonthDay.TabIndex = 6
		'
		'cboMonthWeekday
		'
		Me.cboMonthWeekday.FormattingEnabled = True
		Me.cboMonthWeekday.Location = New System.Drawing.Point(186, 88)
		Me.cboMonthWeekday.Name = "cboMonthWeekday"
		Me.cboMonthWeekday.Size = New System.Drawing.Size(96, 21)
		Me.cboMonthWeekday.TabIndex = 4
		'
		'cboMonthWeekdayOccurrence
		'
		Me.cboMonthWeekdayOccurrence.FormattingEnabled = True
		Me.cboMonthWeekdayOccurrence.Location = New System.Drawing.Point(113, 88)
		Me.cboMonthWeekdayOccurrence.Name = "cboMonthWeekdayOccurrence"
		Me.cboMonthWeekdayOccurrence.Size = New System.Drawing.Size(62, 21)
		Me.cboMonthWeekdayOccurrence.TabIndex = 43
		'
		'lblMonthlyRegen2
		'
		Me.lblMonthlyRegen2.Location = New System.Drawing.Point(173, 35)
		Me.lblMonthlyRegen2.Name = "lblMonthlyRegen2"
		Me.lblMonthlyRegen2.Size = New System.Drawing.Size(54, 18)
		Me.lblMonthlyRegen2.TabIndex = 42
		Me.lblMonthlyRegen2.Text = "month(s)"
		Me.lblMonthlyRegen2.UseMnemonic = True
		'
		'txtMonthOccurrence
		'
		Me.txtMonthOccurrence.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
		Me.txtMonthOccurrence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtMonthOccurrence.Location = New System.Drawing.Point(142, 36)
		Me.txtMonthOccurrence.Name = "txtMonthOccurrence"
		Me.txtMonthOccurrence.Size = New System.Drawing.Size(28, 18)
		Me.txtMonthOccurrence.TabIndex = 2
		Me.txtMonthOccurrence.Tag = Nothing
		Me.txtMonthOccurrence.TextDetached = True
		'
		'lblMonthlyRegen
		'
		Me.lblMonthlyRegen.Location = New System.Drawing.Point(42, 35)
		Me.lblMonthlyRegen.Name = "lblMonthlyRegen"
		Me.lblMonthlyRegen.Size = New System.Drawing.Size(99, 19)
		Me.lblMonthlyRegen.TabIndex = 1
		Me.lblMonthlyRegen.Text = "Email occurs every"
		Me.lblMonthlyRegen.UseMnemonic = True
		'
		'Label10
		'
		Me.Label10.Location = New System.Drawing.Point(156, 60)
		Me.Label10.Name = "Label10"
		Me.Label10.Size = New System.Drawing.Size(98, 19)
		Me.Label10.TabIndex = 39
		Me.Label10.Text = "of the month"
		Me.Label10.UseMnemonic = True
		'
		'optMonthDay
		'
		Me.optMonthDay.AutoSize = True
		Me.optMonthDay.Location = New System.Drawing.Point(52, 61)
		Me.optMonthDay.Name = "optMonthDay"
		Me.optMonthDay.Size = New System.Drawing.Size(59, 17)
		Me.optMonthDay.TabIndex = 5
		Me.optMonthDay.TabStop = True
		Me.optMonthDay.Text = "On day"
		Me.optMonthDay.UseVisualStyleBackColor = True
		'
		'Label11
		'
		Me.Label11.Location = New System.Drawing.Point(285, 87)
		Me.Label11.Name = "Label11"
		Me.Label11.Size = New System.Drawing.Size(98, 19)
		Me.Label11.TabIndex = 36
		Me.Label11.Text = "of the month"
		Me.Label11.UseMnemonic = True
		'
		'optMonthWeekday
		'
		Me.optMonthWeekday.AutoSize = True
		Me.optMonthWeekday.Location = New System.Drawing.Point(52, 88)
		Me.optMonthWeekday.Name = "optMonthWeekday"
		Me.optMonthWeekday.Size = New System.Drawing.Size(57, 17)
		Me.optMonthWeekday.TabIndex = 3
		Me.optMonthWeekday.TabStop = True
		Me.optMonthWeekday.Text = "On the"
		Me.optMonthWeekday.UseVisualStyleBackColor = True
		'
		'chkRepeatMonthly
		'
		Me.chkRepeatMonthly.AutoSize = True
		Me.chkRepeatMonthly.Location = New System.Drawing.Point(10, 11)
		Me.chkRepeatMonthly.Name = "chkRepeatMonthly"
		Me.chkRepeatMonthly.Size = New System.Drawing.Size(179, 17)
		Me.chkRepeatMonthly.TabIndex = 0
		Me.chkRepeatMonthly.Text = "Email repeats on a monthly basis"
		Me.chkRepeatMonthly.UseVisualStyleBackColor = True
		'
		'TabPageYearly
		'
		Me.TabPageYearly.BackColor = System.Drawing.SystemColors.Control
		Me.TabPageYearly.Controls.Add(Me.lblYearlyDays)
		Me.TabPageYearly.Controls.Add(Me.txtYearlyAdjustment)
		Me.TabPageYearly.Controls.Add(Me.lblYearlyPlusMinus)
		Me.TabPageYearly.Controls.Add(Me.cboYearDayMonth)
		Me.TabPageYearly.Controls.Add(Me.cboYearWeekday)
		Me.TabPageYearly.Controls.Add(Me.cboYearDayOccurrence)
		Me.TabPageYearly.Controls.Add(Me.cboYearDateMonth)
		Me.TabPageYearly.Controls.Add(Me.cboYearDate)
		Me.TabPageYearly.Controls.Add(Me.Label13)
		Me.TabPageYearly.Controls.Add(Me.Label12)
		Me.TabPageYearly.Controls.Add(Me.optYearDay)
		Me.TabPageYearly.Controls.Add(Me.optYearDate)
		Me.TabPageYearly.Controls.Add(Me.chkRepeatYearly)
		Me.TabPageYearly.Location = New System.Drawing.Point(1, 24)
		Me.TabPageYearly.Name = "TabPageYearly"
		Me.TabPageYearly.Size = New System.Drawing.Size(531, 139)
		Me.TabPageYearly.TabIndex = 3
		Me.TabPageYearly.Text = "Yearly"
		'
		'lblYearlyDays
		'
		Me.lblYearlyDays.Location = New System.Drawing.Point(311, 99)
		Me.lblYearlyDays.Name = "lblYearlyDays"
		Me.lblYearlyDays.Size = New System.Drawing.Size(34, 20)
		Me.lblYearlyDays.TabIndex = 53
		Me.lblYearlyDays.Text = "day(s)"
		Me.lblYearlyDays.UseMnemonic = True
		'
		'txtYearlyAdjustment
		'
		Me.txtYearlyAdjustment.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
		Me.txtYearlyAdjustment.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtYearlyAdjustment.Location = New System.Drawing.Point(282, 99)
		Me.txtYearlyAdjustment.Name = "txtYearlyAdjustment"
		Me.txtYearlyAdjustment.Size = New System.Drawing.Size(22, 18)
		Me.txtYearlyAdjustment.TabIndex = 52
		Me.txtYearlyAdjustment.Tag = Nothing
		Me.txtYearlyAdjustment.TextDetached = True
		'
		'lblYearlyPlusMinus
		'
		Me.lblYearlyPlusMinus.Location = New System.Drawing.Point(210, 99)
		Me.lblYearlyPlusMinus.Name = "lblYearlyPlusMinus"
		Me.lblYearlyPlusMinus.Size = New System.Drawing.Size(59, 19)
		Me.lblYearlyPlusMinus.TabIndex = 51
		Me.lblYearlyPlusMinus.Text = "Plus/Minus"
		Me.lblYearlyPlusMinus.UseMnemonic = True
		'
		'cboYearDayMonth
		'
		Me.cboYearDayMonth.FormattingEnabled = True
		Me.cboYearDayMonth.Location = New System.Drawing.Point(284, 74)
		Me.cboYearDayMonth.Name = "cboYearDayMonth"
		Me.cboYearDayMonth.Size = New System.Drawing.Size(76, 21)
		Me.cboYearDayMonth.TabIndex = 50
		'
		'cboYearWeekday
		'
		Me.cboYearWeekday.FormattingEnabled = True
		Me.cboYearWeekday.Location = New System.Drawing.Point(182, 74)
		Me.cboYearWeekday.Name = "cboYearWeekday"
		Me.cboYearWeekday.Size = New System.Drawing.Size(80, 21)
		Me.cboYearWeekday.TabIndex = 49
		'
		'cboYearDayOccurrence
		'
		Me.cboYearDayOccurrence.FormattingEnabled = True
		Me.cboYearDayOccurrence.Location = New System.Drawing.Point(112, 74)
		Me.cboYearDayOccurrence.Name = "cboYearDayOccurrence"
		Me.cboYearDayOccurrence.Size = New System.Drawing.Size(58, 21)
		Me.cboYearDayOccurrence.TabIndex = 48
		'
		'cboYearDateMonth
		'
		Me.cboYearDateMonth.FormattingEnabled = True
		Me.cboYearDateMonth.Location = New System.Drawing.Point(188, 44)
		Me.cboYearDateMonth.Name = "cboYearDateMonth"
		Me.cboYearDateMonth.Size = New System.Drawing.Size(136, 21)
		Me.cboYearDateMonth.TabIndex = 47
		'
		'cboYearDate
		'
		Me.cboYearDate.FormattingEnabled = True
		Me.cboYearDate.Location = New System.Drawing.Point(113, 45)
		Me.cboYearDate.Name = "cboYearDate"
		Me.cboYearDate.Size = New System.Drawing.Size(50, 21)
		Me.cboYearDate.TabIndex = 46
		'
		'Label13
		'
		Me.Label13.Location = New System.Drawing.Point(266, 73)
		Me.Label13.Name = "Label13"
		Me.Label13.Size = New System.Drawing.Size(22, 18)
		Me.Label13.TabIndex = 44
		Me.Label13.Text = "of"
		Me.Label13.UseMnemonic = True
		'
		'Label12
		'
		Me.Label12.Location = New System.Drawing.Point(169, 45)
		Me.Label12.Name = "Label12"
		Me.Label12.Size = New System.Drawing.Size(22, 18)
		Me.Label12.TabIndex = 40
		Me.Label12.Text = "of"
		Me.Label12.UseMnemonic = True
		'
		'optYearDay
		'
		Me.optYearDay.AutoSize = True
		Me.optYearDay.Location = New System.Drawing.Point(52, 73)
		Me.optYearDay.Name = "optYearDay"
		Me.optYearDay.Size = New System.Drawing.Size(57, 17)
		Me.optYearDay.TabIndex = 34
		Me.optYearDay.TabStop = True
		Me.optYearDay.Text = "On the"
		Me.optYearDay.UseVisualStyleBackColor = True
		'
		'optYearDate
		'
		Me.optYearDate.AutoSize = True
		Me.optYearDate.Location = New System.Drawing.Point(52, 46)
		Me.optYearDate.Name = "optYearDate"
		Me.optYearDate.Size = New System.Drawing.Size(59, 17)
		Me.optYearDate.TabIndex = 33
		Me.optYearDate.TabStop = True
		Me.optYearDate.Text = "On day"
		Me.optYearDate.UseVisualStyleBackColor = True
		'
		'chkRepeatYearly
		'
		Me.chkRepeatYearly.AutoSize = True
		Me.chkRepeatYearly.Location = New System.Drawing.Point(10, 11)
		Me.chkRepeatYearly.Name = "chkRepeatYearly"
		Me.chkRepeatYearly.Size = New System.Drawing.Size(170, 17)
		Me.chkRepeatYearly.TabIndex = 32
		Me.chkRepeatYearly.Text = "Email repeats on a yearly basis"
		Me.chkRepeatYearly.UseVisualStyleBackColor = True
		'
		'TabPageHourly
		'
		Me.TabPageHourly.BackColor = System.Drawing.SystemColors.Control
		Me.TabPageHourly.Controls.Add(Me.dtpHourlyTime)
		Me.TabPageHourly.Controls.Add(Me.Label4)
		Me.TabPageHourly.Controls.Add(Me.lblHourlyEmailOccursEvery)
		Me.TabPageHourly.Controls.Add(Me.lblHourlyHours)
		Me.TabPageHourly.Controls.Add(Me.txtHourlyOccurrence)
		Me.TabPageHourly.Controls.Add(Me.chkRepeatHourly)
		Me.TabPageHourly.Location = New System.Drawing.Point(1, 24)
		Me.TabPageHourly.Name = "TabPageHourly"
		Me.TabPageHourly.Size = New System.Drawing.Size(531, 139)
		Me.TabPageHourly.TabIndex = 4
		Me.TabPageHourly.Text = "Hourly"
		'
		'dtpHourlyTime
		'
		Me.dtpHourlyTime.CustomFormat = "MM/dd/yyyy hh:mm tt"
		Me.dtpHourlyTime.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.dtpHourlyTime.Location = New System.Drawing.Point(362, 8)
        Me.dtpHourlyTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
		Me.dtpHourlyTime.Name = "dtpHourlyTime"
		Me.dtpHourlyTime.ShowUpDown = True
		Me.dtpHourlyTime.Size = New System.Drawing.Size(140, 20)
		Me.dtpHourlyTime.TabIndex = 42
		'
		'Label4
		'
		Me.Label4.AutoSize = True
		Me.Label4.Location = New System.Drawing.Point(251, 12)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(105, 13)
		Me.Label4.TabIndex = 41
		Me.Label4.Text = "Start Date and Time:"
		'
		'lblHourlyEmailOccursEvery
		'
		Me.lblHourlyEmailOccursEvery.Location = New System.Drawing.Point(39, 43)
		Me.lblHourlyEmailOccursEvery.Name = "lblHourlyEmailOccursEvery"
		Me.lblHourlyEmailOccursEvery.Size = New System.Drawing.Size(113, 20)
		Me.lblHourlyEmailOccursEvery.TabIndex = 38
		Me.lblHourlyEmailOccursEvery.Text = "Email occurs every"
		Me.lblHourlyEmailOccursEvery.UseMnemonic = True
		'
		'lblHourlyHours
		'
		Me.lblHourlyHours.Location = New System.Drawing.Point(181, 43)
		Me.lblHourlyHours.Name = "lblHourlyHours"
		Me.lblHourlyHours.Size = New System.Drawing.Size(43, 20)
		Me.lblHourlyHours.TabIndex = 37
		Me.lblHourlyHours.Text = "hour(s)"
		Me.lblHourlyHours.UseMnemonic = True
		'
		'txtHourlyOccurrence
		'
		Me.txtHourlyOccurrence.BorderColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(187, Byte), Integer), CType(CType(198, Byte), Integer))
		Me.txtHourlyOccurrence.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
		Me.txtHourlyOccurrence.Location = New System.Drawing.Point(152, 45)
		Me.txtHourlyOccurrence.Name = "txtHourlyOccurrence"
		Me.txtHourlyOccurrence.Size = New System.Drawing.Size(22, 18)
		Me.txtHourlyOccurrence.TabIndex = 35
		Me.txtHourlyOccurrence.Tag = Nothing
		Me.txtHourlyOccurrence.TextDetached = True
		'
		'chkRepeatHourly
		'
		Me.chkRepeatHourly.AutoSize = True
		Me.chkRepeatHourly.Location = New System.Drawing.Point(10, 11)
		Me.chkRepeatHourly.Name = "chkRepeatHourly"
		Me.chkRepeatHourly.Size = New System.Drawing.Size(177, 17)
		Me.chkRepeatHourly.TabIndex = 34
		Me.chkRepeatHourly.Text = "Email repeats on an hourly basis"
		Me.chkRepeatHourly.UseVisualStyleBackColor = True
		'
		'cmdCancel
		'
		Me.cmdCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
		Me.cmdCancel.Location = New System.Drawing.Point(299, 204)
		Me.cmdCancel.Name = "cmdCancel"
		Me.cmdCancel.Size = New System.Drawing.Size(88, 22)
		Me.cmdCancel.TabIndex = 11
		Me.cmdCancel.Text = "&Cancel"
		Me.cmdCancel.UseVisualStyleBackColor = True
		Me.cmdCancel.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		'
		'cmdOk
		'
		Me.cmdOk.Enabled = False
		Me.cmdOk.Location = New System.Drawing.Point(199, 204)
		Me.cmdOk.Name = "cmdOk"
		Me.cmdOk.Size = New System.Drawing.Size(88, 22)
		Me.cmdOk.TabIndex = 10
		Me.cmdOk.Text = "&Ok"
		Me.cmdOk.UseVisualStyleBackColor = True
		Me.cmdOk.VisualStyleBaseStyle = C1.Win.C1Input.VisualStyle.Office2007Blue
		'
		'frmTimerConfiguration
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.ClientSize = New System.Drawing.Size(597, 238)
		Me.Controls.Add(Me.cmdCancel)
		Me.Controls.Add(Me.cmdOk)
		Me.Controls.Add(Me.Frame2)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.MaximizeBox = False
		Me.MinimizeBox = False
		Me.Name = "frmTimerConfiguration"
		Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
		Me.Text = "Timer Configuration"
		Me.Frame2.ResumeLayout(False)
		CType(Me.TabInterval, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabInterval.ResumeLayout(False)
		Me.TabPageDaily.ResumeLayout(False)
		Me.TabPageDaily.PerformLayout()
		CType(Me.txtDailyOccurrence, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPageWeekly.ResumeLayout(False)
		Me.TabPageWeekly.PerformLayout()
		CType(Me.txtWeekOccurrence, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPageMonthly.ResumeLayout(False)
		Me.TabPageMonthly.PerformLayout()
		CType(Me.txtMonthlyAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.txtMonthOccurrence, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPageYearly.ResumeLayout(False)
		Me.TabPageYearly.PerformLayout()
		CType(Me.txtYearlyAdjustment, System.ComponentModel.ISupportInitialize).EndInit()
		Me.TabPageHourly.ResumeLayout(False)
		Me.TabPageHourly.PerformLayout()
		CType(Me.txtHourlyOccurrence, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdCancel, System.ComponentModel.ISupportInitialize).EndInit()
		CType(Me.cmdOk, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)

	End Sub
	Friend WithEvents Frame2 As System.Windows.Forms.GroupBox
	Friend WithEvents TabInterval As C1.Win.C1Command.C1DockingTab
	Friend WithEvents TabPageDaily As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents optDailyWeekday As System.Windows.Forms.RadioButton
	Friend WithEvents chkRepeatDaily As System.Windows.Forms.CheckBox
	Friend WithEvents lblDailyDay As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents txtDailyOccurrence As C1.Win.C1Input.C1TextBox
	Friend WithEvents optDailyDay As System.Windows.Forms.RadioButton
	Friend WithEvents TabPageWeekly As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents lblWeeklyEvery As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents chkRepeatWeekly As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekWednesday As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekThursday As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekMonday As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekFriday As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekTuesday As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekSunday As System.Windows.Forms.CheckBox
	Friend WithEvents chkWeekSaturday As System.Windows.Forms.CheckBox
	Friend WithEvents lblWeeklyWeeksOn As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents txtWeekOccurrence As C1.Win.C1Input.C1TextBox
	Friend WithEvents TabPageMonthly As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents lblMonthlyDays As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents txtMonthlyAdjustment As C1.Win.C1Input.C1TextBox
	Friend WithEvents lblMonthlyPlusMinus As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents cboMonthDay As System.Windows.Forms.ComboBox
	Friend WithEvents cboMonthWeekday As System.Windows.Forms.ComboBox
	Friend WithEvents cboMonthWeekdayOccurrence As System.Windows.Forms.ComboBox
	Friend WithEvents lblMonthlyRegen2 As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents txtMonthOccurrence As C1.Win.C1Input.C1TextBox
	Friend WithEvents lblMonthlyRegen As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents Label10 As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents optMonthDay As System.Windows.Forms.RadioButton
	Friend WithEvents Label11 As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents optMonthWeekday As System.Windows.Forms.RadioButton
	Friend WithEvents chkRepeatMonthly As System.Windows.Forms.CheckBox
	Friend WithEvents TabPageYearly As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents lblYearlyDays As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents txtYearlyAdjustment As C1.Win.C1Input.C1TextBox
	Friend WithEvents lblYearlyPlusMinus As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents cboYearDayMonth As System.Windows.Forms.ComboBox
	Friend WithEvents cboYearWeekday As System.Windows.Forms.ComboBox
	Friend WithEvents cboYearDayOccurrence As System.Windows.Forms.ComboBox
	Friend WithEvents cboYearDateMonth As System.Windows.Forms.ComboBox
	Friend WithEvents cboYearDate As System.Windows.Forms.ComboBox
	Friend WithEvents Label13 As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents Label12 As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents optYearDay As System.Windows.Forms.RadioButton
	Friend WithEvents optYearDate As System.Windows.Forms.RadioButton
	Friend WithEvents chkRepeatYearly As System.Windows.Forms.CheckBox
	Friend WithEvents TabPageHourly As C1.Win.C1Command.C1DockingTabPage
	Friend WithEvents lblHourlyEmailOccursEvery As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents lblHourlyHours As C1.Win.C1SuperTooltip.C1SuperLabel
	Friend WithEvents txtHourlyOccurrence As C1.Win.C1Input.C1TextBox
	Friend WithEvents chkRepeatHourly As System.Windows.Forms.CheckBox
	Friend WithEvents cmdCancel As C1.Win.C1Input.C1Button
	Friend WithEvents cmdOk As C1.Win.C1Input.C1Button
	Private WithEvents dtpDailyTime As System.Windows.Forms.DateTimePicker
	Private WithEvents Label1 As System.Windows.Forms.Label
	Private WithEvents dtpWeekyTime As System.Windows.Forms.DateTimePicker
	Private WithEvents Label2 As System.Windows.Forms.Label
	Private WithEvents dtpMonthyTime As System.Windows.Forms.DateTimePicker
	Private WithEvents Label3 As System.Windows.Forms.Label
	Private WithEvents dtpHourlyTime As System.Windows.Forms.DateTimePicker
	Private WithEvents Label4 As System.Windows.Forms.Label

End Class
