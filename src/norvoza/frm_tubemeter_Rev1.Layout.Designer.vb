Partial Public Class frm_tubemeter_Rev1
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_tubemeter_Rev1))
        Me.MenuBar1 = New TD.SandBar.MenuBar
        Me.mnu_tubemeter = New TD.SandBar.MenuBarItem
        Me.mnu_flashen = New TD.SandBar.MenuButtonItem
        Me.mnu_DisplayDefault = New TD.SandBar.MenuButtonItem
        Me.DocumentContainer = New TD.SandDock.DocumentContainer
        Me.dc_trace = New TD.SandDock.DockControl
        Me.trace_Group1 = New System.Windows.Forms.GroupBox
        Me.trace_DeleteLabelDays = New MivoTix.Label
        Me.trace_FoundDataSets = New MivoTix.Label
        Me.trace_StartLabel = New MivoTix.Label
        Me.trace_StartTimeSelect = New MivoTix.TextBox
        Me.trace_StartDateSelect = New System.Windows.Forms.DateTimePicker
        Me.trace_Refresh = New System.Windows.Forms.Button
        Me.trace_Delete = New System.Windows.Forms.Button
        Me.trace_DeleteLabel = New MivoTix.Label
        Me.trace_DeleteTime = New MivoTix.TextBox
        Me.trace_NowEnable = New MivoTix.BitButton
        Me.trace_NowEnableLabel = New MivoTix.Label
        Me.trace_EndLabel = New MivoTix.Label
        Me.trace_EndTimeSelect = New MivoTix.TextBox
        Me.trace_EndDateSelect = New System.Windows.Forms.DateTimePicker
        Me.trace_LogEnable = New MivoTix.BitButton
        Me.trace_LogEnableLabel = New MivoTix.Label
        Me.trace_LogIntervalLabel = New MivoTix.Label
        Me.trace_LogInterval = New MivoTix.TextBox
        Me.trace_ReadIntervalLabel = New MivoTix.Label
        Me.trace_ReadInterval = New MivoTix.TextBox
        Me.trace_Chart1 = New C1.Win.C1Chart.C1Chart
        Me.dc_tubemeter = New TD.SandDock.DockControl
        Me.tubemeter_GroupAbout = New System.Windows.Forms.GroupBox
        Me.disp_TmFlash = New MivoTix.Label
        Me.disp_TmFlashLabel = New MivoTix.Label
        Me.disp_TmDate = New MivoTix.Label
        Me.disp_TmDateLabel = New MivoTix.Label
        Me.disp_TmSerial = New MivoTix.Label
        Me.disp_TmSerialLabel = New MivoTix.Label
        Me.disp_TmHardware = New MivoTix.Label
        Me.disp_TmHardwareLabel = New MivoTix.Label
        Me.disp_TmOs = New MivoTix.Label
        Me.disp_TmOsLabel = New MivoTix.Label
        Me.disp_TmFirmware = New MivoTix.Label
        Me.disp_TmFirmwareLabel = New MivoTix.Label
        Me.tubemeter_TubmeterGroup = New System.Windows.Forms.GroupBox
        Me.tubemeter_BarMovePercentLabel = New MivoTix.Label
        Me.tubemeter_BarMove = New MivoTix.BarGraph
        Me.tubemeter_BarMoveLabel = New MivoTix.Label
        Me.tubemeter_LedBlink = New MivoTix.BitButton
        Me.tubmeter_LedBlinkLabel = New MivoTix.Label
        Me.tubemeter_BarMmLabel = New MivoTix.Label
        Me.tubemeter_BarAvgPercentLabel = New MivoTix.Label
        Me.tubemeter_BarLevelmm = New MivoTix.BarGraph
        Me.tubemeter_BarLevelmmValue = New MivoTix.Label
        Me.tubemeter_BarLevelPercentAvg = New MivoTix.BarGraph
        Me.tubemeter_BarLevelPercentValueAvg = New MivoTix.Label
        Me.dc_Alarm = New TD.SandDock.DockControl
        Me.alarm_LevelGroup = New System.Windows.Forms.GroupBox
        Me.alarm_LevelLabel = New MivoTix.Label
        Me.alarm_LevelBar = New MivoTix.BarGraph
        Me.alarm_LevelValue = New MivoTix.Label
        Me.alarm_groupSound = New System.Windows.Forms.GroupBox
        Me.alarm_SoundAckLabel = New MivoTix.Label
        Me.alarm_SoundAck = New System.Windows.Forms.Button
        Me.alarm_SoundLoop = New MivoTix.BitButton
        Me.alarm_SoundLoopLabel = New MivoTix.Label
        Me.alarm_SoundActivate = New MivoTix.BitButton
        Me.alarm_SoundActivateLabel = New MivoTix.Label
        Me.alarm_SelectSound = New System.Windows.Forms.Button
        Me.alarm_AlarmLevelLabel = New MivoTix.Label
        Me.alarm_AlarmLevel = New MivoTix.TextBox
        Me.alarm_SoundPath = New MivoTix.TextBox
        Me.alarm_GroupSwitch = New System.Windows.Forms.GroupBox
        Me.alarm_AckDown = New System.Windows.Forms.Button
        Me.alarm_DownDeactivateLabel = New MivoTix.Label
        Me.alarm_DownDeactivate = New MivoTix.TextBox
        Me.alarm_PcDownTimeLabel = New MivoTix.Label
        Me.alarm_PcDownTime = New MivoTix.TextBox
        Me.alarm_ChkDoNothing = New MivoTix.BitButton
        Me.alarm_ChkDoNothingLabel = New MivoTix.Label
        Me.alarm_ChkSleep = New MivoTix.BitButton
        Me.alarm_ChkSleepLabel = New MivoTix.Label
        Me.alarm_ChkRestart = New MivoTix.BitButton
        Me.alarm_ChkRestartLabel = New MivoTix.Label
        Me.alarm_ChkStandby = New MivoTix.BitButton
        Me.alarm_ChkStandbyLabel = New MivoTix.Label
        Me.alarm_ChkPcOff = New MivoTix.BitButton
        Me.alarm_ChkPcOffLabel = New MivoTix.Label
        Me.dc_Xml = New TD.SandDock.DockControl
        Me.xml_GroupDataExport = New System.Windows.Forms.GroupBox
        Me.xml_Export = New System.Windows.Forms.Button
        Me.xml_SelectExportFile = New System.Windows.Forms.Button
        Me.xml_SelectExportFilePath = New MivoTix.TextBox
        Me.xml_FoundDataSets = New MivoTix.Label
        Me.xml_NowEnable = New MivoTix.BitButton
        Me.xml_NowEnableLabel = New MivoTix.Label
        Me.xml_StartLabel = New MivoTix.Label
        Me.xml_StartTimeSelect = New MivoTix.TextBox
        Me.xml_StartDateSelect = New System.Windows.Forms.DateTimePicker
        Me.xml_EndLabel = New MivoTix.Label
        Me.xml_EndTimeSelect = New MivoTix.TextBox
        Me.xml_EndDateSelect = New System.Windows.Forms.DateTimePicker
        Me.xml_GroupXmlExport = New System.Windows.Forms.GroupBox
        Me.xml_ExportSelectFile = New System.Windows.Forms.Button
        Me.xml_ExportFilePath = New MivoTix.TextBox
        Me.xml_ExportTimeLabel = New MivoTix.Label
        Me.xml_ExportTime = New MivoTix.TextBox
        Me.xml_ExportEnable = New MivoTix.BitButton
        Me.xml_ExportEnableLabel = New MivoTix.Label
        Me.DocumentContainer.SuspendLayout()
        Me.dc_trace.SuspendLayout()
        Me.trace_Group1.SuspendLayout()
        CType(Me.trace_Chart1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.dc_tubemeter.SuspendLayout()
        Me.tubemeter_GroupAbout.SuspendLayout()
        Me.tubemeter_TubmeterGroup.SuspendLayout()
        Me.dc_Alarm.SuspendLayout()
        Me.alarm_LevelGroup.SuspendLayout()
        Me.alarm_groupSound.SuspendLayout()
        Me.alarm_GroupSwitch.SuspendLayout()
        Me.dc_Xml.SuspendLayout()
        Me.xml_GroupDataExport.SuspendLayout()
        Me.xml_GroupXmlExport.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuBar1
        '
        Me.MenuBar1.AllowMerge = True
        Me.MenuBar1.Guid = New System.Guid("9d04c122-8f3c-4b9f-8de3-1a5b10a740b2")
        Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_tubemeter})
        Me.MenuBar1.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar1.Name = "MenuBar1"
        Me.MenuBar1.OwnerForm = Me
        Me.MenuBar1.Size = New System.Drawing.Size(722, 22)
        Me.MenuBar1.TabIndex = 1
        Me.MenuBar1.Text = "MenuBar1"
        Me.MenuBar1.Visible = False
        '
        'mnu_tubemeter
        '
        Me.mnu_tubemeter.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_flashen, Me.mnu_DisplayDefault})
        Me.mnu_tubemeter.MergeAction = TD.SandBar.ItemMergeAction.Insert
        Me.mnu_tubemeter.MergeIndex = 2
        Me.mnu_tubemeter.Text = "&tubemeter"
        '
        'mnu_flashen
        '
        Me.mnu_flashen.Icon = CType(resources.GetObject("mnu_flashen.Icon"), System.Drawing.Icon)
        Me.mnu_flashen.Text = "Firmware flashen"
        '
        'mnu_DisplayDefault
        '
        Me.mnu_DisplayDefault.Icon = CType(resources.GetObject("mnu_DisplayDefault.Icon"), System.Drawing.Icon)
        Me.mnu_DisplayDefault.Text = "Fenstereinstellungen zurücksetzen"
        '
        'DocumentContainer
        '
        Me.DocumentContainer.BorderStyle = TD.SandDock.Rendering.BorderStyle.Flat
        Me.DocumentContainer.Controls.Add(Me.dc_trace)
        Me.DocumentContainer.Controls.Add(Me.dc_tubemeter)
        Me.DocumentContainer.Controls.Add(Me.dc_Alarm)
        Me.DocumentContainer.Controls.Add(Me.dc_Xml)
        Me.DocumentContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.DocumentContainer.DockingManager = TD.SandDock.DockingManager.Whidbey
        Me.DocumentContainer.Guid = New System.Guid("1868281b-99a7-46bf-91c6-43bb18b72d4f")
        Me.DocumentContainer.LayoutSystem = New TD.SandDock.SplitLayoutSystem(250, 400, System.Windows.Forms.Orientation.Horizontal, New TD.SandDock.LayoutSystemBase() {New TD.SandDock.DocumentLayoutSystem(720, 545, New TD.SandDock.DockControl() {Me.dc_tubemeter, Me.dc_trace, Me.dc_Alarm, Me.dc_Xml}, Me.dc_tubemeter)})
        Me.DocumentContainer.Location = New System.Drawing.Point(0, 22)
        Me.DocumentContainer.Manager = Nothing
        Me.DocumentContainer.MinimumSize = 150
        Me.DocumentContainer.Name = "DocumentContainer"
        Me.DocumentContainer.Renderer = New TD.SandDock.Rendering.Office2003Renderer
        Me.DocumentContainer.Size = New System.Drawing.Size(722, 547)
        Me.DocumentContainer.TabIndex = 2
        '
        'dc_trace
        '
        Me.dc_trace.AutoScroll = True
        Me.dc_trace.Controls.Add(Me.trace_Group1)
        Me.dc_trace.Controls.Add(Me.trace_Chart1)
        Me.dc_trace.Guid = New System.Guid("d2e5e215-d9ec-45dc-8153-00eec5f83fd4")
        Me.dc_trace.Location = New System.Drawing.Point(5, 33)
        Me.dc_trace.Name = "dc_trace"
        Me.dc_trace.Size = New System.Drawing.Size(712, 509)
        Me.dc_trace.TabIndex = 10
        Me.dc_trace.Text = "Trace"
        '
        'trace_Group1
        '
        Me.trace_Group1.Controls.Add(Me.trace_DeleteLabelDays)
        Me.trace_Group1.Controls.Add(Me.trace_FoundDataSets)
        Me.trace_Group1.Controls.Add(Me.trace_StartLabel)
        Me.trace_Group1.Controls.Add(Me.trace_StartTimeSelect)
        Me.trace_Group1.Controls.Add(Me.trace_StartDateSelect)
        Me.trace_Group1.Controls.Add(Me.trace_Refresh)
        Me.trace_Group1.Controls.Add(Me.trace_Delete)
        Me.trace_Group1.Controls.Add(Me.trace_DeleteLabel)
        Me.trace_Group1.Controls.Add(Me.trace_DeleteTime)
        Me.trace_Group1.Controls.Add(Me.trace_NowEnable)
        Me.trace_Group1.Controls.Add(Me.trace_NowEnableLabel)
        Me.trace_Group1.Controls.Add(Me.trace_EndLabel)
        Me.trace_Group1.Controls.Add(Me.trace_EndTimeSelect)
        Me.trace_Group1.Controls.Add(Me.trace_EndDateSelect)
        Me.trace_Group1.Controls.Add(Me.trace_LogEnable)
        Me.trace_Group1.Controls.Add(Me.trace_LogEnableLabel)
        Me.trace_Group1.Controls.Add(Me.trace_LogIntervalLabel)
        Me.trace_Group1.Controls.Add(Me.trace_LogInterval)
        Me.trace_Group1.Controls.Add(Me.trace_ReadIntervalLabel)
        Me.trace_Group1.Controls.Add(Me.trace_ReadInterval)
        Me.trace_Group1.Location = New System.Drawing.Point(8, 8)
        Me.trace_Group1.Name = "trace_Group1"
        Me.trace_Group1.Size = New System.Drawing.Size(696, 152)
        Me.trace_Group1.TabIndex = 170
        Me.trace_Group1.TabStop = False
        Me.trace_Group1.Text = "Einstellungen"
        '
        'trace_DeleteLabelDays
        '
        Me.trace_DeleteLabelDays.Location = New System.Drawing.Point(240, 112)
        Me.trace_DeleteLabelDays.Name = "trace_DeleteLabelDays"
        Me.trace_DeleteLabelDays.Size = New System.Drawing.Size(48, 20)
        Me.trace_DeleteLabelDays.TabIndex = 204
        Me.trace_DeleteLabelDays.Text = "Tage"
        Me.trace_DeleteLabelDays.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_FoundDataSets
        '
        Me.trace_FoundDataSets.Location = New System.Drawing.Point(504, 56)
        Me.trace_FoundDataSets.Name = "trace_FoundDataSets"
        Me.trace_FoundDataSets.Size = New System.Drawing.Size(184, 16)
        Me.trace_FoundDataSets.TabIndex = 203
        Me.trace_FoundDataSets.Text = "gefundener Datensätze"
        Me.trace_FoundDataSets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_StartLabel
        '
        Me.trace_StartLabel.Location = New System.Drawing.Point(16, 56)
        Me.trace_StartLabel.Name = "trace_StartLabel"
        Me.trace_StartLabel.Size = New System.Drawing.Size(176, 20)
        Me.trace_StartLabel.TabIndex = 202
        Me.trace_StartLabel.Text = "StartBereich LogDaten"
        Me.trace_StartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_StartTimeSelect
        '
        Me.trace_StartTimeSelect.BackColor = System.Drawing.SystemColors.Control
        Me.trace_StartTimeSelect.BackColor1 = System.Drawing.SystemColors.Control
        Me.trace_StartTimeSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trace_StartTimeSelect.Digits = 0
        Me.trace_StartTimeSelect.EditColor = System.Drawing.Color.Wheat
        Me.trace_StartTimeSelect.InputType = MivoTix.NumEditType.TimeInput
        Me.trace_StartTimeSelect.Location = New System.Drawing.Point(392, 56)
        Me.trace_StartTimeSelect.LockEnable = True
        Me.trace_StartTimeSelect.Max = 1000
        Me.trace_StartTimeSelect.MaxLength = 15
        Me.trace_StartTimeSelect.Min = 0
        Me.trace_StartTimeSelect.Name = "trace_StartTimeSelect"
        Me.trace_StartTimeSelect.Size = New System.Drawing.Size(96, 20)
        Me.trace_StartTimeSelect.SkaleFaktor = 1
        Me.trace_StartTimeSelect.SliderAlpha = 70
        Me.trace_StartTimeSelect.SliderColor = System.Drawing.SystemColors.Control
        Me.trace_StartTimeSelect.SliderEnable = False
        Me.trace_StartTimeSelect.TabIndex = 1004
        Me.trace_StartTimeSelect.Text = "00:00:00"
        Me.trace_StartTimeSelect.Value = 100
        Me.trace_StartTimeSelect.ValueInt = 100
        '
        'trace_StartDateSelect
        '
        Me.trace_StartDateSelect.Location = New System.Drawing.Point(200, 56)
        Me.trace_StartDateSelect.Name = "trace_StartDateSelect"
        Me.trace_StartDateSelect.Size = New System.Drawing.Size(184, 20)
        Me.trace_StartDateSelect.TabIndex = 1003
        '
        'trace_Refresh
        '
        Me.trace_Refresh.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.trace_Refresh.Location = New System.Drawing.Point(400, 112)
        Me.trace_Refresh.Name = "trace_Refresh"
        Me.trace_Refresh.Size = New System.Drawing.Size(288, 22)
        Me.trace_Refresh.TabIndex = 1009
        Me.trace_Refresh.Text = "Diagrammdaten aktualisieren"
        '
        'trace_Delete
        '
        Me.trace_Delete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.trace_Delete.Location = New System.Drawing.Point(312, 112)
        Me.trace_Delete.Name = "trace_Delete"
        Me.trace_Delete.Size = New System.Drawing.Size(72, 22)
        Me.trace_Delete.TabIndex = 1008
        Me.trace_Delete.Text = "löschen"
        '
        'trace_DeleteLabel
        '
        Me.trace_DeleteLabel.Location = New System.Drawing.Point(16, 112)
        Me.trace_DeleteLabel.Name = "trace_DeleteLabel"
        Me.trace_DeleteLabel.Size = New System.Drawing.Size(160, 20)
        Me.trace_DeleteLabel.TabIndex = 195
        Me.trace_DeleteLabel.Text = "Daten die älter sind als"
        Me.trace_DeleteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_DeleteTime
        '
        Me.trace_DeleteTime.BackColor = System.Drawing.SystemColors.Control
        Me.trace_DeleteTime.BackColor1 = System.Drawing.SystemColors.Control
        Me.trace_DeleteTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trace_DeleteTime.Digits = 0
        Me.trace_DeleteTime.EditColor = System.Drawing.Color.Wheat
        Me.trace_DeleteTime.InputType = MivoTix.NumEditType.IntegerInput
        Me.trace_DeleteTime.Location = New System.Drawing.Point(176, 112)
        Me.trace_DeleteTime.LockEnable = True
        Me.trace_DeleteTime.Max = 90
        Me.trace_DeleteTime.MaxLength = 2
        Me.trace_DeleteTime.Min = 1
        Me.trace_DeleteTime.Name = "trace_DeleteTime"
        Me.trace_DeleteTime.Size = New System.Drawing.Size(56, 20)
        Me.trace_DeleteTime.SkaleFaktor = 1
        Me.trace_DeleteTime.SliderAlpha = 60
        Me.trace_DeleteTime.SliderColor = System.Drawing.Color.Gray
        Me.trace_DeleteTime.SliderEnable = True
        Me.trace_DeleteTime.TabIndex = 1007
        Me.trace_DeleteTime.Text = "30"
        Me.trace_DeleteTime.Value = 30
        Me.trace_DeleteTime.ValueInt = 30
        '
        'trace_NowEnable
        '
        Me.trace_NowEnable.BackColor = System.Drawing.Color.White
        Me.trace_NowEnable.BackgroundImage = CType(resources.GetObject("trace_NowEnable.BackgroundImage"), System.Drawing.Image)
        Me.trace_NowEnable.ChangeStatus = True
        Me.trace_NowEnable.Checked = False
        Me.trace_NowEnable.FalseColor = System.Drawing.Color.White
        Me.trace_NowEnable.FalseImage = CType(resources.GetObject("trace_NowEnable.FalseImage"), System.Drawing.Image)
        Me.trace_NowEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.trace_NowEnable.Location = New System.Drawing.Point(504, 80)
        Me.trace_NowEnable.Name = "trace_NowEnable"
        Me.trace_NowEnable.Size = New System.Drawing.Size(16, 16)
        Me.trace_NowEnable.TabIndex = 1006
        Me.trace_NowEnable.TrueColor = System.Drawing.Color.Lime
        Me.trace_NowEnable.TrueImage = CType(resources.GetObject("trace_NowEnable.TrueImage"), System.Drawing.Image)
        '
        'trace_NowEnableLabel
        '
        Me.trace_NowEnableLabel.Location = New System.Drawing.Point(528, 80)
        Me.trace_NowEnableLabel.Name = "trace_NowEnableLabel"
        Me.trace_NowEnableLabel.Size = New System.Drawing.Size(160, 16)
        Me.trace_NowEnableLabel.TabIndex = 190
        Me.trace_NowEnableLabel.Text = "Jetzt"
        Me.trace_NowEnableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_EndLabel
        '
        Me.trace_EndLabel.Location = New System.Drawing.Point(16, 80)
        Me.trace_EndLabel.Name = "trace_EndLabel"
        Me.trace_EndLabel.Size = New System.Drawing.Size(176, 20)
        Me.trace_EndLabel.TabIndex = 179
        Me.trace_EndLabel.Text = "EndBereich LogDaten"
        Me.trace_EndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_EndTimeSelect
        '
        Me.trace_EndTimeSelect.BackColor = System.Drawing.SystemColors.Control
        Me.trace_EndTimeSelect.BackColor1 = System.Drawing.SystemColors.Control
        Me.trace_EndTimeSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trace_EndTimeSelect.Digits = 0
        Me.trace_EndTimeSelect.EditColor = System.Drawing.Color.Wheat
        Me.trace_EndTimeSelect.InputType = MivoTix.NumEditType.TimeInput
        Me.trace_EndTimeSelect.Location = New System.Drawing.Point(392, 80)
        Me.trace_EndTimeSelect.LockEnable = True
        Me.trace_EndTimeSelect.Max = 1000
        Me.trace_EndTimeSelect.MaxLength = 15
        Me.trace_EndTimeSelect.Min = 0
        Me.trace_EndTimeSelect.Name = "trace_EndTimeSelect"
        Me.trace_EndTimeSelect.Size = New System.Drawing.Size(96, 20)
        Me.trace_EndTimeSelect.SkaleFaktor = 1
        Me.trace_EndTimeSelect.SliderAlpha = 70
        Me.trace_EndTimeSelect.SliderColor = System.Drawing.SystemColors.Control
        Me.trace_EndTimeSelect.SliderEnable = False
        Me.trace_EndTimeSelect.TabIndex = 1006
        Me.trace_EndTimeSelect.Text = "00:00:00"
        Me.trace_EndTimeSelect.Value = 100
        Me.trace_EndTimeSelect.ValueInt = 100
        '
        'trace_EndDateSelect
        '
        Me.trace_EndDateSelect.Location = New System.Drawing.Point(200, 80)
        Me.trace_EndDateSelect.Name = "trace_EndDateSelect"
        Me.trace_EndDateSelect.Size = New System.Drawing.Size(184, 20)
        Me.trace_EndDateSelect.TabIndex = 1005
        '
        'trace_LogEnable
        '
        Me.trace_LogEnable.BackColor = System.Drawing.Color.White
        Me.trace_LogEnable.BackgroundImage = CType(resources.GetObject("trace_LogEnable.BackgroundImage"), System.Drawing.Image)
        Me.trace_LogEnable.ChangeStatus = True
        Me.trace_LogEnable.Checked = False
        Me.trace_LogEnable.FalseColor = System.Drawing.Color.White
        Me.trace_LogEnable.FalseImage = CType(resources.GetObject("trace_LogEnable.FalseImage"), System.Drawing.Image)
        Me.trace_LogEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.trace_LogEnable.Location = New System.Drawing.Point(568, 24)
        Me.trace_LogEnable.Name = "trace_LogEnable"
        Me.trace_LogEnable.Size = New System.Drawing.Size(16, 16)
        Me.trace_LogEnable.TabIndex = 1002
        Me.trace_LogEnable.TrueColor = System.Drawing.Color.Lime
        Me.trace_LogEnable.TrueImage = CType(resources.GetObject("trace_LogEnable.TrueImage"), System.Drawing.Image)
        '
        'trace_LogEnableLabel
        '
        Me.trace_LogEnableLabel.Location = New System.Drawing.Point(592, 24)
        Me.trace_LogEnableLabel.Name = "trace_LogEnableLabel"
        Me.trace_LogEnableLabel.Size = New System.Drawing.Size(96, 16)
        Me.trace_LogEnableLabel.TabIndex = 173
        Me.trace_LogEnableLabel.Text = "Loggen Ein/Aus"
        Me.trace_LogEnableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_LogIntervalLabel
        '
        Me.trace_LogIntervalLabel.Location = New System.Drawing.Point(352, 24)
        Me.trace_LogIntervalLabel.Name = "trace_LogIntervalLabel"
        Me.trace_LogIntervalLabel.Size = New System.Drawing.Size(136, 20)
        Me.trace_LogIntervalLabel.TabIndex = 172
        Me.trace_LogIntervalLabel.Text = "Log Intervall in sek"
        Me.trace_LogIntervalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_LogInterval
        '
        Me.trace_LogInterval.BackColor = System.Drawing.SystemColors.Control
        Me.trace_LogInterval.BackColor1 = System.Drawing.SystemColors.Control
        Me.trace_LogInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trace_LogInterval.Digits = 0
        Me.trace_LogInterval.EditColor = System.Drawing.Color.Wheat
        Me.trace_LogInterval.InputType = MivoTix.NumEditType.IntegerInput
        Me.trace_LogInterval.Location = New System.Drawing.Point(488, 24)
        Me.trace_LogInterval.LockEnable = True
        Me.trace_LogInterval.Max = 300
        Me.trace_LogInterval.MaxLength = 3
        Me.trace_LogInterval.Min = 1
        Me.trace_LogInterval.Name = "trace_LogInterval"
        Me.trace_LogInterval.Size = New System.Drawing.Size(64, 20)
        Me.trace_LogInterval.SkaleFaktor = 1
        Me.trace_LogInterval.SliderAlpha = 60
        Me.trace_LogInterval.SliderColor = System.Drawing.Color.Gray
        Me.trace_LogInterval.SliderEnable = True
        Me.trace_LogInterval.TabIndex = 1001
        Me.trace_LogInterval.Text = "10"
        Me.trace_LogInterval.Value = 10
        Me.trace_LogInterval.ValueInt = 10
        '
        'trace_ReadIntervalLabel
        '
        Me.trace_ReadIntervalLabel.Location = New System.Drawing.Point(16, 24)
        Me.trace_ReadIntervalLabel.Name = "trace_ReadIntervalLabel"
        Me.trace_ReadIntervalLabel.Size = New System.Drawing.Size(248, 20)
        Me.trace_ReadIntervalLabel.TabIndex = 170
        Me.trace_ReadIntervalLabel.Text = "Refreshzykus des tubemeters in sek"
        Me.trace_ReadIntervalLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'trace_ReadInterval
        '
        Me.trace_ReadInterval.BackColor = System.Drawing.SystemColors.Control
        Me.trace_ReadInterval.BackColor1 = System.Drawing.SystemColors.Control
        Me.trace_ReadInterval.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.trace_ReadInterval.Digits = 0
        Me.trace_ReadInterval.EditColor = System.Drawing.Color.Wheat
        Me.trace_ReadInterval.InputType = MivoTix.NumEditType.IntegerInput
        Me.trace_ReadInterval.Location = New System.Drawing.Point(272, 24)
        Me.trace_ReadInterval.LockEnable = True
        Me.trace_ReadInterval.Max = 60
        Me.trace_ReadInterval.MaxLength = 2
        Me.trace_ReadInterval.Min = 1
        Me.trace_ReadInterval.Name = "trace_ReadInterval"
        Me.trace_ReadInterval.Size = New System.Drawing.Size(56, 20)
        Me.trace_ReadInterval.SkaleFaktor = 1
        Me.trace_ReadInterval.SliderAlpha = 60
        Me.trace_ReadInterval.SliderColor = System.Drawing.Color.Gray
        Me.trace_ReadInterval.SliderEnable = True
        Me.trace_ReadInterval.TabIndex = 1000
        Me.trace_ReadInterval.Text = "1"
        Me.trace_ReadInterval.Value = 1
        Me.trace_ReadInterval.ValueInt = 1
        '
        'trace_Chart1
        '
        Me.trace_Chart1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.trace_Chart1.DataSource = Nothing
        Me.trace_Chart1.Location = New System.Drawing.Point(8, 168)
        Me.trace_Chart1.Name = "trace_Chart1"
        Me.trace_Chart1.PropBag = "<?xml version=""1.0""?><Chart2DPropBag Version=""""><StyleCollection><NamedStyle Name=""PlotArea"" ParentName=""Area""><StyleData>Border=None,Black,1;</StyleData></NamedStyle><NamedStyle Name=""Legend"" ParentName=""Legend.default""><StyleData>Font=Microsoft Sans Serif, 8.25pt;AlignVert=Top;GradientStyle=None;AlignHorz=General;ForeColor=ControlText;Border=None,Black,1;HatchStyle=None;Opaque=True;BackColor2=;BackColor=Control;</StyleData></NamedStyle><NamedStyle Name=""Footer"" ParentName=""Control""><StyleData>Border=None,Black,1;</StyleData></NamedStyle><NamedStyle Name=""Area"" ParentName=""Area.default""><StyleData /></NamedStyle><NamedStyle Name=""Control"" ParentName=""Control.default""><StyleData /></NamedStyle><NamedStyle Name=""AxisX"" ParentName=""Area""><StyleData>Font=Microsoft Sans Serif, 8.25pt;AlignVert=Bottom;AlignHorz=Center;ForeColor=ControlText;Rotation=Rotate0;Border=None,Transparent,1;Opaque=False;BackColor=Transparent;</StyleData></NamedStyle><NamedStyle Name=""AxisY"" ParentName=""Area""><StyleData>Rotation=Rotate270;Border=None,Transparent,1;AlignHorz=Near;BackColor=Transparent;Opaque=False;AlignVert=Center;</StyleData></NamedStyle><NamedStyle Name=""LabelStyleDefault"" ParentName=""LabelStyleDefault.default""><StyleData /></NamedStyle><NamedStyle Name=""Legend.default"" ParentName=""Control""><StyleData>Border=None,Black,1;Wrap=False;AlignVert=Top;</StyleData></NamedStyle><NamedStyle Name=""LabelStyleDefault.default"" ParentName=""Control""><StyleData>Border=None,Black,1;BackColor=Transparent;</StyleData></NamedStyle><NamedStyle Name=""Header"" ParentName=""Control""><StyleData>Border=None,Black,1;</StyleData></NamedStyle><NamedStyle Name=""Control.default"" ParentName=""""><StyleData>ForeColor=ControlText;Border=None,Black,1;BackColor=Control;</StyleData></NamedStyle><NamedStyle Name=""AxisY2"" ParentName=""Area""><StyleData>Rotation=Rotate90;Border=None,Transparent,1;AlignHorz=Far;BackColor=Transparent;Opaque=False;AlignVert=Center;</StyleData></NamedStyle><NamedStyle Name=""Area.default"" ParentName=""Control""><StyleData>Border=None,Black,1;AlignVert=Top;</StyleData></NamedStyle></StyleCollection><ChartGroupsCollection><ChartGroup><DataSerializer Hole=""3.4028234663852886E+38"" DefaultSet=""True""><DataSeriesCollection><DataSeriesSerializer><LineStyle Color=""Red"" /><SymbolStyle Size=""3"" Color=""Red"" Shape=""None"" /><SeriesLabel>Füllstand gefiltert</SeriesLabel><X /><Y /><Y1 /><Y2 /><Y3 /><DataTypes>Double;Double;Double;Double;Double</DataTypes><DataFields>;;;;</DataFields><Tag /></DataSeriesSerializer><DataSeriesSerializer><LineStyle Color=""Blue"" /><SymbolStyle Color=""DarkBlue"" Shape=""None"" /><SeriesLabel>Füllstand ungefiltert</SeriesLabel><X /><Y /><Y1 /><Y2 /><Y3 /><DataTypes>Double;Double;Double;Double;Double</DataTypes><DataFields>;;;;</DataFields><Tag /></DataSeriesSerializer><DataSeriesSerializer><LineStyle Color=""Black"" /><SymbolStyle Size=""3"" Color=""DarkGreen"" Shape=""None"" /><SeriesLabel>Wellenbewegung</SeriesLabel><X /><Y /><Y1 /><Y2 /><Y3 /><DataTypes>Double;Double;Double;Double;Double</DataTypes><DataFields>;;;;</DataFields><Tag /></DataSeriesSerializer></DataSeriesCollection></DataSerializer><Name>Group1</Name><Stacked>False</Stacked><ChartType>XYPlot</ChartType><Pie>OtherOffset=0,Start=0</Pie><Bar>ClusterOverlap=0,ClusterWidth=50</Bar><HiLoData>FillFalling=True,FillTransparent=True,FullWidth=False,ShowClose=True,ShowOpen=True</HiLoData><Bubble>EncodingMethod=Diameter,MaximumSize=20,MinimumSize=5</Bubble><Polar>Degrees=True,PiRatioAnnotations=True,Start=0</Polar><Radar>Degrees=True,Filled=False,Start=0</Radar><Use3D>False</Use3D><Visible>True</Visible><ShowOutline>True</ShowOutline></ChartGroup><ChartGroup><DataSerializer Hole=""3.4028234663852886E+38"" /><Name>Group2</Name><Stacked>False</Stacked><ChartType>XYPlot</ChartType><Pie>OtherOffset=0,Start=0</Pie><Bar>ClusterOverlap=0,ClusterWidth=50</Bar><HiLoData>FillFalling=True,FillTransparent=True,FullWidth=False,ShowClose=True,ShowOpen=True</HiLoData><Bubble>EncodingMethod=Diameter,MaximumSize=20,MinimumSize=5</Bubble><Polar>Degrees=True,PiRatioAnnotations=True,Start=0</Polar><Radar>Degrees=True,Filled=False,Start=0</Radar><Use3D>False</Use3D><Visible>True</Visible><ShowOutline>True</ShowOutline></ChartGroup></ChartGroupsCollection><Header Compass=""North""><Text /></Header><Footer Compass=""South""><Text /></Footer><Legend Compass=""South"" Visible=""True""><Text /></Legend><ChartArea /><Axes><Axis Max=""1"" Min=""0"" AnnoFormat=""DateShortTime"" Thickness=""1"" UnitMajor=""0.125"" UnitMinor=""0.0625"" AutoMajor=""True"" AutoMinor=""True"" AutoMax=""True"" AutoMin=""True"" _onTop=""-1"" Compass=""South""><Text /><AnnoFormatString>HH:mm</AnnoFormatString><GridMajor AutoSpace=""True"" Color=""LightGray"" Pattern=""Dash"" /><GridMinor AutoSpace=""True"" Color=""LightGray"" Pattern=""Dash"" /></Axis><Axis Max=""1"" Min=""0"" Thickness=""1"" UnitMajor=""0.1"" UnitMinor=""0.05"" AutoMajor=""True"" AutoMinor=""True"" AutoMax=""True"" AutoMin=""True"" _onTop=""0"" Compass=""West""><Text /><GridMajor AutoSpace=""True"" Color=""LightGray"" Pattern=""Dash"" /><GridMinor AutoSpace=""True"" Color=""LightGray"" Pattern=""Dash"" /></Axis><Axis Max=""1"" Min=""0"" Thickness=""1"" UnitMajor=""0.2"" UnitMinor=""0.1"" AutoMajor=""True"" AutoMinor=""True"" AutoMax=""True"" AutoMin=""True"" _onTop=""0"" Compass=""East""><Text /><GridMajor AutoSpace=""True"" Color=""LightGray"" Pattern=""Dash"" /><GridMinor AutoSpace=""True"" Color=""LightGray"" Pattern=""Dash"" /></Axis></Axes></Chart2DPropBag>"
        Me.trace_Chart1.Size = New System.Drawing.Size(702, 332)
        Me.trace_Chart1.TabIndex = 164
        '
        'dc_tubemeter
        '
        Me.dc_tubemeter.AutoScroll = True
        Me.dc_tubemeter.Controls.Add(Me.tubemeter_GroupAbout)
        Me.dc_tubemeter.Controls.Add(Me.tubemeter_TubmeterGroup)
        Me.dc_tubemeter.Guid = New System.Guid("ba944a29-907d-47cc-85db-58b3a030c90c")
        Me.dc_tubemeter.Location = New System.Drawing.Point(5, 33)
        Me.dc_tubemeter.Name = "dc_tubemeter"
        Me.dc_tubemeter.Size = New System.Drawing.Size(712, 509)
        Me.dc_tubemeter.TabIndex = 8
        Me.dc_tubemeter.Text = "tubemeter"
        Me.dc_tubemeter.Visible = False
        '
        'tubemeter_GroupAbout
        '
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmFlash)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmFlashLabel)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmDate)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmDateLabel)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmSerial)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmSerialLabel)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmHardware)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmHardwareLabel)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmOs)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmOsLabel)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmFirmware)
        Me.tubemeter_GroupAbout.Controls.Add(Me.disp_TmFirmwareLabel)
        Me.tubemeter_GroupAbout.Location = New System.Drawing.Point(8, 360)
        Me.tubemeter_GroupAbout.Name = "tubemeter_GroupAbout"
        Me.tubemeter_GroupAbout.Size = New System.Drawing.Size(424, 104)
        Me.tubemeter_GroupAbout.TabIndex = 99
        Me.tubemeter_GroupAbout.TabStop = False
        Me.tubemeter_GroupAbout.Text = "tubmeter Informationen"
        '
        'disp_TmFlash
        '
        Me.disp_TmFlash.Location = New System.Drawing.Point(352, 72)
        Me.disp_TmFlash.Name = "disp_TmFlash"
        Me.disp_TmFlash.Size = New System.Drawing.Size(64, 16)
        Me.disp_TmFlash.TabIndex = 29
        Me.disp_TmFlash.Text = "1"
        '
        'disp_TmFlashLabel
        '
        Me.disp_TmFlashLabel.Location = New System.Drawing.Point(240, 72)
        Me.disp_TmFlashLabel.Name = "disp_TmFlashLabel"
        Me.disp_TmFlashLabel.Size = New System.Drawing.Size(112, 16)
        Me.disp_TmFlashLabel.TabIndex = 28
        Me.disp_TmFlashLabel.Text = "Flash Counter"
        '
        'disp_TmDate
        '
        Me.disp_TmDate.Location = New System.Drawing.Point(352, 48)
        Me.disp_TmDate.Name = "disp_TmDate"
        Me.disp_TmDate.Size = New System.Drawing.Size(64, 16)
        Me.disp_TmDate.TabIndex = 27
        Me.disp_TmDate.Text = "12 / 2004"
        '
        'disp_TmDateLabel
        '
        Me.disp_TmDateLabel.Location = New System.Drawing.Point(240, 48)
        Me.disp_TmDateLabel.Name = "disp_TmDateLabel"
        Me.disp_TmDateLabel.Size = New System.Drawing.Size(112, 16)
        Me.disp_TmDateLabel.TabIndex = 26
        Me.disp_TmDateLabel.Text = "Herstellungs Datum"
        '
        'disp_TmSerial
        '
        Me.disp_TmSerial.Location = New System.Drawing.Point(352, 24)
        Me.disp_TmSerial.Name = "disp_TmSerial"
        Me.disp_TmSerial.Size = New System.Drawing.Size(64, 16)
        Me.disp_TmSerial.TabIndex = 25
        Me.disp_TmSerial.Text = "9999"
        '
        'disp_TmSerialLabel
        '
        Me.disp_TmSerialLabel.Location = New System.Drawing.Point(240, 24)
        Me.disp_TmSerialLabel.Name = "disp_TmSerialLabel"
        Me.disp_TmSerialLabel.Size = New System.Drawing.Size(112, 16)
        Me.disp_TmSerialLabel.TabIndex = 24
        Me.disp_TmSerialLabel.Text = "Serien Nummer"
        '
        'disp_TmHardware
        '
        Me.disp_TmHardware.Location = New System.Drawing.Point(152, 72)
        Me.disp_TmHardware.Name = "disp_TmHardware"
        Me.disp_TmHardware.Size = New System.Drawing.Size(72, 16)
        Me.disp_TmHardware.TabIndex = 23
        Me.disp_TmHardware.Text = "400"
        '
        'disp_TmHardwareLabel
        '
        Me.disp_TmHardwareLabel.Location = New System.Drawing.Point(16, 72)
        Me.disp_TmHardwareLabel.Name = "disp_TmHardwareLabel"
        Me.disp_TmHardwareLabel.Size = New System.Drawing.Size(128, 16)
        Me.disp_TmHardwareLabel.TabIndex = 22
        Me.disp_TmHardwareLabel.Text = "Hardware Version"
        '
        'disp_TmOs
        '
        Me.disp_TmOs.Location = New System.Drawing.Point(152, 48)
        Me.disp_TmOs.Name = "disp_TmOs"
        Me.disp_TmOs.Size = New System.Drawing.Size(72, 16)
        Me.disp_TmOs.TabIndex = 21
        Me.disp_TmOs.Text = "200"
        '
        'disp_TmOsLabel
        '
        Me.disp_TmOsLabel.Location = New System.Drawing.Point(16, 48)
        Me.disp_TmOsLabel.Name = "disp_TmOsLabel"
        Me.disp_TmOsLabel.Size = New System.Drawing.Size(128, 16)
        Me.disp_TmOsLabel.TabIndex = 20
        Me.disp_TmOsLabel.Text = "OS Version"
        '
        'disp_TmFirmware
        '
        Me.disp_TmFirmware.Location = New System.Drawing.Point(152, 24)
        Me.disp_TmFirmware.Name = "disp_TmFirmware"
        Me.disp_TmFirmware.Size = New System.Drawing.Size(72, 16)
        Me.disp_TmFirmware.TabIndex = 19
        Me.disp_TmFirmware.Text = "400"
        '
        'disp_TmFirmwareLabel
        '
        Me.disp_TmFirmwareLabel.Location = New System.Drawing.Point(16, 24)
        Me.disp_TmFirmwareLabel.Name = "disp_TmFirmwareLabel"
        Me.disp_TmFirmwareLabel.Size = New System.Drawing.Size(128, 16)
        Me.disp_TmFirmwareLabel.TabIndex = 18
        Me.disp_TmFirmwareLabel.Text = "Firmware Version"
        '
        'tubemeter_TubmeterGroup
        '
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarMovePercentLabel)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarMove)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarMoveLabel)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_LedBlink)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubmeter_LedBlinkLabel)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarMmLabel)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarAvgPercentLabel)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarLevelmm)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarLevelmmValue)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarLevelPercentAvg)
        Me.tubemeter_TubmeterGroup.Controls.Add(Me.tubemeter_BarLevelPercentValueAvg)
        Me.tubemeter_TubmeterGroup.Location = New System.Drawing.Point(8, 8)
        Me.tubemeter_TubmeterGroup.Name = "tubemeter_TubmeterGroup"
        Me.tubemeter_TubmeterGroup.Size = New System.Drawing.Size(424, 344)
        Me.tubemeter_TubmeterGroup.TabIndex = 96
        Me.tubemeter_TubmeterGroup.TabStop = False
        Me.tubemeter_TubmeterGroup.Text = "Tubemeter"
        '
        'tubemeter_BarMovePercentLabel
        '
        Me.tubemeter_BarMovePercentLabel.Location = New System.Drawing.Point(272, 56)
        Me.tubemeter_BarMovePercentLabel.Name = "tubemeter_BarMovePercentLabel"
        Me.tubemeter_BarMovePercentLabel.Size = New System.Drawing.Size(144, 16)
        Me.tubemeter_BarMovePercentLabel.TabIndex = 142
        Me.tubemeter_BarMovePercentLabel.Text = "Wasserbewegung in %"
        Me.tubemeter_BarMovePercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tubemeter_BarMove
        '
        Me.tubemeter_BarMove.BarAlpha = CType(255, Byte)
        Me.tubemeter_BarMove.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Vertikal
        Me.tubemeter_BarMove.BarColor = System.Drawing.Color.Blue
        Me.tubemeter_BarMove.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.tubemeter_BarMove.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.tubemeter_BarMove.BorderEnable = True
        Me.tubemeter_BarMove.ColorGood = CType(resources.GetObject("tubemeter_BarMove.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarMove.ColorHigh = CType(resources.GetObject("tubemeter_BarMove.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarMove.ColorLow = CType(resources.GetObject("tubemeter_BarMove.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarMove.ColorOver = CType(resources.GetObject("tubemeter_BarMove.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarMove.LinesColor = System.Drawing.Color.Black
        Me.tubemeter_BarMove.LinesEnable = False
        Me.tubemeter_BarMove.LinesFrequence = 10
        Me.tubemeter_BarMove.Location = New System.Drawing.Point(312, 80)
        Me.tubemeter_BarMove.Marker1 = CType(resources.GetObject("tubemeter_BarMove.Marker1"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarMove.Marker2 = CType(resources.GetObject("tubemeter_BarMove.Marker2"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarMove.Marker3 = CType(resources.GetObject("tubemeter_BarMove.Marker3"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarMove.Marker4 = CType(resources.GetObject("tubemeter_BarMove.Marker4"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarMove.MarkerWidth = 10
        Me.tubemeter_BarMove.Maximum = 100
        Me.tubemeter_BarMove.Minimum = 0
        Me.tubemeter_BarMove.Name = "tubemeter_BarMove"
        Me.tubemeter_BarMove.Size = New System.Drawing.Size(48, 232)
        Me.tubemeter_BarMove.SkaleColor = System.Drawing.Color.DarkGoldenrod
        Me.tubemeter_BarMove.SkaleEnable = True
        Me.tubemeter_BarMove.SkaleFrequence = 35
        Me.tubemeter_BarMove.SkaleWidth = 10
        Me.tubemeter_BarMove.SkaleZoomBeginnPos = 12
        Me.tubemeter_BarMove.SkaleZoomBeginnValue = 200
        Me.tubemeter_BarMove.SkaleZoomEnable = False
        Me.tubemeter_BarMove.SkaleZoomEndPos = 70
        Me.tubemeter_BarMove.SkaleZoomEndValue = 550
        Me.tubemeter_BarMove.Step = 10
        Me.tubemeter_BarMove.Style = MivoTix.BarGraph.Styles.Aktuell
        Me.tubemeter_BarMove.TabIndex = 141
        Me.tubemeter_BarMove.TextEnable = True
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource1"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource2"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource3"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource4"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource5"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource6"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource7"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource8"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource9"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextListe.Add(CType(resources.GetObject("resource10"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarMove.TextWidth = 45
        Me.tubemeter_BarMove.Value = 30
        '
        'tubemeter_BarMoveLabel
        '
        Me.tubemeter_BarMoveLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tubemeter_BarMoveLabel.Location = New System.Drawing.Point(320, 320)
        Me.tubemeter_BarMoveLabel.Name = "tubemeter_BarMoveLabel"
        Me.tubemeter_BarMoveLabel.Size = New System.Drawing.Size(48, 16)
        Me.tubemeter_BarMoveLabel.TabIndex = 140
        Me.tubemeter_BarMoveLabel.Text = "100 %"
        Me.tubemeter_BarMoveLabel.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tubemeter_LedBlink
        '
        Me.tubemeter_LedBlink.BackColor = System.Drawing.Color.White
        Me.tubemeter_LedBlink.BackgroundImage = CType(resources.GetObject("tubemeter_LedBlink.BackgroundImage"), System.Drawing.Image)
        Me.tubemeter_LedBlink.ChangeStatus = True
        Me.tubemeter_LedBlink.Checked = False
        Me.tubemeter_LedBlink.FalseColor = System.Drawing.Color.White
        Me.tubemeter_LedBlink.FalseImage = CType(resources.GetObject("tubemeter_LedBlink.FalseImage"), System.Drawing.Image)
        Me.tubemeter_LedBlink.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.tubemeter_LedBlink.Location = New System.Drawing.Point(24, 24)
        Me.tubemeter_LedBlink.Name = "tubemeter_LedBlink"
        Me.tubemeter_LedBlink.Size = New System.Drawing.Size(16, 16)
        Me.tubemeter_LedBlink.TabIndex = 136
        Me.tubemeter_LedBlink.TrueColor = System.Drawing.Color.Lime
        Me.tubemeter_LedBlink.TrueImage = CType(resources.GetObject("tubemeter_LedBlink.TrueImage"), System.Drawing.Image)
        '
        'tubmeter_LedBlinkLabel
        '
        Me.tubmeter_LedBlinkLabel.Location = New System.Drawing.Point(48, 24)
        Me.tubmeter_LedBlinkLabel.Name = "tubmeter_LedBlinkLabel"
        Me.tubmeter_LedBlinkLabel.Size = New System.Drawing.Size(120, 16)
        Me.tubmeter_LedBlinkLabel.TabIndex = 106
        Me.tubmeter_LedBlinkLabel.Text = "LED Blinken Ein/Aus"
        Me.tubmeter_LedBlinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tubemeter_BarMmLabel
        '
        Me.tubemeter_BarMmLabel.Location = New System.Drawing.Point(144, 56)
        Me.tubemeter_BarMmLabel.Name = "tubemeter_BarMmLabel"
        Me.tubemeter_BarMmLabel.Size = New System.Drawing.Size(112, 16)
        Me.tubemeter_BarMmLabel.TabIndex = 101
        Me.tubemeter_BarMmLabel.Text = "Anzeige in mm"
        Me.tubemeter_BarMmLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tubemeter_BarAvgPercentLabel
        '
        Me.tubemeter_BarAvgPercentLabel.Location = New System.Drawing.Point(32, 56)
        Me.tubemeter_BarAvgPercentLabel.Name = "tubemeter_BarAvgPercentLabel"
        Me.tubemeter_BarAvgPercentLabel.Size = New System.Drawing.Size(112, 16)
        Me.tubemeter_BarAvgPercentLabel.TabIndex = 100
        Me.tubemeter_BarAvgPercentLabel.Text = "Anzeige in %"
        Me.tubemeter_BarAvgPercentLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tubemeter_BarLevelmm
        '
        Me.tubemeter_BarLevelmm.BarAlpha = CType(255, Byte)
        Me.tubemeter_BarLevelmm.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Vertikal
        Me.tubemeter_BarLevelmm.BarColor = System.Drawing.Color.Blue
        Me.tubemeter_BarLevelmm.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.tubemeter_BarLevelmm.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.tubemeter_BarLevelmm.BorderEnable = True
        Me.tubemeter_BarLevelmm.ColorGood = CType(resources.GetObject("tubemeter_BarLevelmm.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelmm.ColorHigh = CType(resources.GetObject("tubemeter_BarLevelmm.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelmm.ColorLow = CType(resources.GetObject("tubemeter_BarLevelmm.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelmm.ColorOver = CType(resources.GetObject("tubemeter_BarLevelmm.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelmm.LinesColor = System.Drawing.Color.Black
        Me.tubemeter_BarLevelmm.LinesEnable = False
        Me.tubemeter_BarLevelmm.LinesFrequence = 10
        Me.tubemeter_BarLevelmm.Location = New System.Drawing.Point(176, 80)
        Me.tubemeter_BarLevelmm.Marker1 = CType(resources.GetObject("tubemeter_BarLevelmm.Marker1"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelmm.Marker2 = CType(resources.GetObject("tubemeter_BarLevelmm.Marker2"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelmm.Marker3 = CType(resources.GetObject("tubemeter_BarLevelmm.Marker3"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelmm.Marker4 = CType(resources.GetObject("tubemeter_BarLevelmm.Marker4"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelmm.MarkerWidth = 10
        Me.tubemeter_BarLevelmm.Maximum = 52
        Me.tubemeter_BarLevelmm.Minimum = 0
        Me.tubemeter_BarLevelmm.Name = "tubemeter_BarLevelmm"
        Me.tubemeter_BarLevelmm.Size = New System.Drawing.Size(48, 232)
        Me.tubemeter_BarLevelmm.SkaleColor = System.Drawing.Color.DarkGoldenrod
        Me.tubemeter_BarLevelmm.SkaleEnable = True
        Me.tubemeter_BarLevelmm.SkaleFrequence = 35
        Me.tubemeter_BarLevelmm.SkaleWidth = 10
        Me.tubemeter_BarLevelmm.SkaleZoomBeginnPos = 12
        Me.tubemeter_BarLevelmm.SkaleZoomBeginnValue = 200
        Me.tubemeter_BarLevelmm.SkaleZoomEnable = False
        Me.tubemeter_BarLevelmm.SkaleZoomEndPos = 70
        Me.tubemeter_BarLevelmm.SkaleZoomEndValue = 550
        Me.tubemeter_BarLevelmm.Step = 10
        Me.tubemeter_BarLevelmm.Style = MivoTix.BarGraph.Styles.Aktuell
        Me.tubemeter_BarLevelmm.TabIndex = 99
        Me.tubemeter_BarLevelmm.TextEnable = True
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource11"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource12"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource13"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource14"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource15"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource16"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource17"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource18"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource19"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource20"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextListe.Add(CType(resources.GetObject("resource21"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelmm.TextWidth = 45
        Me.tubemeter_BarLevelmm.Value = 44
        '
        'tubemeter_BarLevelmmValue
        '
        Me.tubemeter_BarLevelmmValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tubemeter_BarLevelmmValue.Location = New System.Drawing.Point(184, 320)
        Me.tubemeter_BarLevelmmValue.Name = "tubemeter_BarLevelmmValue"
        Me.tubemeter_BarLevelmmValue.Size = New System.Drawing.Size(48, 16)
        Me.tubemeter_BarLevelmmValue.TabIndex = 98
        Me.tubemeter_BarLevelmmValue.Text = "44 mm"
        Me.tubemeter_BarLevelmmValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'tubemeter_BarLevelPercentAvg
        '
        Me.tubemeter_BarLevelPercentAvg.BarAlpha = CType(255, Byte)
        Me.tubemeter_BarLevelPercentAvg.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Vertikal
        Me.tubemeter_BarLevelPercentAvg.BarColor = System.Drawing.Color.Blue
        Me.tubemeter_BarLevelPercentAvg.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.tubemeter_BarLevelPercentAvg.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.tubemeter_BarLevelPercentAvg.BorderEnable = True
        Me.tubemeter_BarLevelPercentAvg.ColorGood = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelPercentAvg.ColorHigh = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelPercentAvg.ColorLow = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelPercentAvg.ColorOver = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.tubemeter_BarLevelPercentAvg.LinesColor = System.Drawing.Color.Black
        Me.tubemeter_BarLevelPercentAvg.LinesEnable = False
        Me.tubemeter_BarLevelPercentAvg.LinesFrequence = 10
        Me.tubemeter_BarLevelPercentAvg.Location = New System.Drawing.Point(56, 80)
        Me.tubemeter_BarLevelPercentAvg.Marker1 = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.Marker1"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelPercentAvg.Marker2 = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.Marker2"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelPercentAvg.Marker3 = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.Marker3"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelPercentAvg.Marker4 = CType(resources.GetObject("tubemeter_BarLevelPercentAvg.Marker4"), MivoTix.BarGraph.Marker)
        Me.tubemeter_BarLevelPercentAvg.MarkerWidth = 10
        Me.tubemeter_BarLevelPercentAvg.Maximum = 100
        Me.tubemeter_BarLevelPercentAvg.Minimum = 0
        Me.tubemeter_BarLevelPercentAvg.Name = "tubemeter_BarLevelPercentAvg"
        Me.tubemeter_BarLevelPercentAvg.Size = New System.Drawing.Size(48, 232)
        Me.tubemeter_BarLevelPercentAvg.SkaleColor = System.Drawing.Color.DarkGoldenrod
        Me.tubemeter_BarLevelPercentAvg.SkaleEnable = True
        Me.tubemeter_BarLevelPercentAvg.SkaleFrequence = 35
        Me.tubemeter_BarLevelPercentAvg.SkaleWidth = 10
        Me.tubemeter_BarLevelPercentAvg.SkaleZoomBeginnPos = 12
        Me.tubemeter_BarLevelPercentAvg.SkaleZoomBeginnValue = 200
        Me.tubemeter_BarLevelPercentAvg.SkaleZoomEnable = False
        Me.tubemeter_BarLevelPercentAvg.SkaleZoomEndPos = 70
        Me.tubemeter_BarLevelPercentAvg.SkaleZoomEndValue = 550
        Me.tubemeter_BarLevelPercentAvg.Step = 10
        Me.tubemeter_BarLevelPercentAvg.Style = MivoTix.BarGraph.Styles.Aktuell
        Me.tubemeter_BarLevelPercentAvg.TabIndex = 97
        Me.tubemeter_BarLevelPercentAvg.TextEnable = True
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource22"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource23"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource24"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource25"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource26"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource27"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource28"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource29"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource30"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource31"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextListe.Add(CType(resources.GetObject("resource32"), MivoTix.BarGraph.Beschriftung))
        Me.tubemeter_BarLevelPercentAvg.TextWidth = 45
        Me.tubemeter_BarLevelPercentAvg.Value = 51
        '
        'tubemeter_BarLevelPercentValueAvg
        '
        Me.tubemeter_BarLevelPercentValueAvg.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tubemeter_BarLevelPercentValueAvg.Location = New System.Drawing.Point(64, 320)
        Me.tubemeter_BarLevelPercentValueAvg.Name = "tubemeter_BarLevelPercentValueAvg"
        Me.tubemeter_BarLevelPercentValueAvg.Size = New System.Drawing.Size(48, 16)
        Me.tubemeter_BarLevelPercentValueAvg.TabIndex = 96
        Me.tubemeter_BarLevelPercentValueAvg.Text = "100 %"
        Me.tubemeter_BarLevelPercentValueAvg.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'dc_Alarm
        '
        Me.dc_Alarm.Controls.Add(Me.alarm_LevelGroup)
        Me.dc_Alarm.Controls.Add(Me.alarm_groupSound)
        Me.dc_Alarm.Controls.Add(Me.alarm_GroupSwitch)
        Me.dc_Alarm.Guid = New System.Guid("ee3f1b4a-a7fd-4eea-9cac-6a25778aa9d2")
        Me.dc_Alarm.Location = New System.Drawing.Point(5, 33)
        Me.dc_Alarm.Name = "dc_Alarm"
        Me.dc_Alarm.Size = New System.Drawing.Size(712, 509)
        Me.dc_Alarm.TabIndex = 11
        Me.dc_Alarm.Text = "Notabschaltung"
        '
        'alarm_LevelGroup
        '
        Me.alarm_LevelGroup.Controls.Add(Me.alarm_LevelLabel)
        Me.alarm_LevelGroup.Controls.Add(Me.alarm_LevelBar)
        Me.alarm_LevelGroup.Controls.Add(Me.alarm_LevelValue)
        Me.alarm_LevelGroup.Location = New System.Drawing.Point(440, 8)
        Me.alarm_LevelGroup.Name = "alarm_LevelGroup"
        Me.alarm_LevelGroup.Size = New System.Drawing.Size(136, 320)
        Me.alarm_LevelGroup.TabIndex = 219
        Me.alarm_LevelGroup.TabStop = False
        Me.alarm_LevelGroup.Text = "Füllstand"
        '
        'alarm_LevelLabel
        '
        Me.alarm_LevelLabel.Location = New System.Drawing.Point(8, 24)
        Me.alarm_LevelLabel.Name = "alarm_LevelLabel"
        Me.alarm_LevelLabel.Size = New System.Drawing.Size(112, 16)
        Me.alarm_LevelLabel.TabIndex = 103
        Me.alarm_LevelLabel.Text = "Anzeige in %"
        '
        'alarm_LevelBar
        '
        Me.alarm_LevelBar.BarAlpha = CType(255, Byte)
        Me.alarm_LevelBar.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Vertikal
        Me.alarm_LevelBar.BarColor = System.Drawing.Color.Blue
        Me.alarm_LevelBar.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.alarm_LevelBar.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.alarm_LevelBar.BorderEnable = True
        Me.alarm_LevelBar.ColorGood = CType(resources.GetObject("alarm_LevelBar.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.alarm_LevelBar.ColorHigh = CType(resources.GetObject("alarm_LevelBar.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.alarm_LevelBar.ColorLow = CType(resources.GetObject("alarm_LevelBar.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.alarm_LevelBar.ColorOver = CType(resources.GetObject("alarm_LevelBar.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.alarm_LevelBar.LinesColor = System.Drawing.Color.Black
        Me.alarm_LevelBar.LinesEnable = False
        Me.alarm_LevelBar.LinesFrequence = 10
        Me.alarm_LevelBar.Location = New System.Drawing.Point(38, 52)
        Me.alarm_LevelBar.Marker1 = CType(resources.GetObject("alarm_LevelBar.Marker1"), MivoTix.BarGraph.Marker)
        Me.alarm_LevelBar.Marker2 = CType(resources.GetObject("alarm_LevelBar.Marker2"), MivoTix.BarGraph.Marker)
        Me.alarm_LevelBar.Marker3 = CType(resources.GetObject("alarm_LevelBar.Marker3"), MivoTix.BarGraph.Marker)
        Me.alarm_LevelBar.Marker4 = CType(resources.GetObject("alarm_LevelBar.Marker4"), MivoTix.BarGraph.Marker)
        Me.alarm_LevelBar.MarkerWidth = 10
        Me.alarm_LevelBar.Maximum = 100
        Me.alarm_LevelBar.Minimum = 0
        Me.alarm_LevelBar.Name = "alarm_LevelBar"
        Me.alarm_LevelBar.Size = New System.Drawing.Size(48, 232)
        Me.alarm_LevelBar.SkaleColor = System.Drawing.Color.DarkGoldenrod
        Me.alarm_LevelBar.SkaleEnable = True
        Me.alarm_LevelBar.SkaleFrequence = 35
        Me.alarm_LevelBar.SkaleWidth = 10
        Me.alarm_LevelBar.SkaleZoomBeginnPos = 12
        Me.alarm_LevelBar.SkaleZoomBeginnValue = 200
        Me.alarm_LevelBar.SkaleZoomEnable = False
        Me.alarm_LevelBar.SkaleZoomEndPos = 70
        Me.alarm_LevelBar.SkaleZoomEndValue = 550
        Me.alarm_LevelBar.Step = 10
        Me.alarm_LevelBar.Style = MivoTix.BarGraph.Styles.Aktuell
        Me.alarm_LevelBar.TabIndex = 102
        Me.alarm_LevelBar.TextEnable = True
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource33"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource34"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource35"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource36"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource37"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource38"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource39"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource40"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource41"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource42"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextListe.Add(CType(resources.GetObject("resource43"), MivoTix.BarGraph.Beschriftung))
        Me.alarm_LevelBar.TextWidth = 45
        Me.alarm_LevelBar.Value = 51
        '
        'alarm_LevelValue
        '
        Me.alarm_LevelValue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.alarm_LevelValue.Location = New System.Drawing.Point(46, 292)
        Me.alarm_LevelValue.Name = "alarm_LevelValue"
        Me.alarm_LevelValue.Size = New System.Drawing.Size(48, 16)
        Me.alarm_LevelValue.TabIndex = 101
        Me.alarm_LevelValue.Text = "100 %"
        Me.alarm_LevelValue.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'alarm_groupSound
        '
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundAckLabel)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundAck)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundLoop)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundLoopLabel)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundActivate)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundActivateLabel)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SelectSound)
        Me.alarm_groupSound.Controls.Add(Me.alarm_AlarmLevelLabel)
        Me.alarm_groupSound.Controls.Add(Me.alarm_AlarmLevel)
        Me.alarm_groupSound.Controls.Add(Me.alarm_SoundPath)
        Me.alarm_groupSound.Location = New System.Drawing.Point(24, 8)
        Me.alarm_groupSound.Name = "alarm_groupSound"
        Me.alarm_groupSound.Size = New System.Drawing.Size(408, 152)
        Me.alarm_groupSound.TabIndex = 218
        Me.alarm_groupSound.TabStop = False
        Me.alarm_groupSound.Text = "Akustischer Alarm"
        '
        'alarm_SoundAckLabel
        '
        Me.alarm_SoundAckLabel.Location = New System.Drawing.Point(8, 120)
        Me.alarm_SoundAckLabel.Name = "alarm_SoundAckLabel"
        Me.alarm_SoundAckLabel.Size = New System.Drawing.Size(280, 20)
        Me.alarm_SoundAckLabel.TabIndex = 213
        Me.alarm_SoundAckLabel.Text = "Quittiere Alarmsound bis zum nächsten auftreten"
        Me.alarm_SoundAckLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_SoundAck
        '
        Me.alarm_SoundAck.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.alarm_SoundAck.Location = New System.Drawing.Point(288, 120)
        Me.alarm_SoundAck.Name = "alarm_SoundAck"
        Me.alarm_SoundAck.Size = New System.Drawing.Size(104, 22)
        Me.alarm_SoundAck.TabIndex = 212
        Me.alarm_SoundAck.Text = "Quittiere Alarm"
        '
        'alarm_SoundLoop
        '
        Me.alarm_SoundLoop.BackColor = System.Drawing.Color.White
        Me.alarm_SoundLoop.BackgroundImage = CType(resources.GetObject("alarm_SoundLoop.BackgroundImage"), System.Drawing.Image)
        Me.alarm_SoundLoop.ChangeStatus = True
        Me.alarm_SoundLoop.Checked = False
        Me.alarm_SoundLoop.FalseColor = System.Drawing.Color.White
        Me.alarm_SoundLoop.FalseImage = CType(resources.GetObject("alarm_SoundLoop.FalseImage"), System.Drawing.Image)
        Me.alarm_SoundLoop.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_SoundLoop.Location = New System.Drawing.Point(200, 88)
        Me.alarm_SoundLoop.Name = "alarm_SoundLoop"
        Me.alarm_SoundLoop.Size = New System.Drawing.Size(16, 16)
        Me.alarm_SoundLoop.TabIndex = 2004
        Me.alarm_SoundLoop.TrueColor = System.Drawing.Color.Lime
        Me.alarm_SoundLoop.TrueImage = CType(resources.GetObject("alarm_SoundLoop.TrueImage"), System.Drawing.Image)
        '
        'alarm_SoundLoopLabel
        '
        Me.alarm_SoundLoopLabel.Location = New System.Drawing.Point(216, 88)
        Me.alarm_SoundLoopLabel.Name = "alarm_SoundLoopLabel"
        Me.alarm_SoundLoopLabel.Size = New System.Drawing.Size(184, 16)
        Me.alarm_SoundLoopLabel.TabIndex = 210
        Me.alarm_SoundLoopLabel.Text = "Sound als loop abspielen"
        Me.alarm_SoundLoopLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_SoundActivate
        '
        Me.alarm_SoundActivate.BackColor = System.Drawing.Color.White
        Me.alarm_SoundActivate.BackgroundImage = CType(resources.GetObject("alarm_SoundActivate.BackgroundImage"), System.Drawing.Image)
        Me.alarm_SoundActivate.ChangeStatus = True
        Me.alarm_SoundActivate.Checked = False
        Me.alarm_SoundActivate.FalseColor = System.Drawing.Color.White
        Me.alarm_SoundActivate.FalseImage = CType(resources.GetObject("alarm_SoundActivate.FalseImage"), System.Drawing.Image)
        Me.alarm_SoundActivate.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_SoundActivate.Location = New System.Drawing.Point(8, 88)
        Me.alarm_SoundActivate.Name = "alarm_SoundActivate"
        Me.alarm_SoundActivate.Size = New System.Drawing.Size(16, 16)
        Me.alarm_SoundActivate.TabIndex = 2003
        Me.alarm_SoundActivate.TrueColor = System.Drawing.Color.Lime
        Me.alarm_SoundActivate.TrueImage = CType(resources.GetObject("alarm_SoundActivate.TrueImage"), System.Drawing.Image)
        '
        'alarm_SoundActivateLabel
        '
        Me.alarm_SoundActivateLabel.Location = New System.Drawing.Point(24, 88)
        Me.alarm_SoundActivateLabel.Name = "alarm_SoundActivateLabel"
        Me.alarm_SoundActivateLabel.Size = New System.Drawing.Size(176, 16)
        Me.alarm_SoundActivateLabel.TabIndex = 208
        Me.alarm_SoundActivateLabel.Text = "bei Alarm Sound abspielen"
        Me.alarm_SoundActivateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_SelectSound
        '
        Me.alarm_SelectSound.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.alarm_SelectSound.Location = New System.Drawing.Point(8, 56)
        Me.alarm_SelectSound.Name = "alarm_SelectSound"
        Me.alarm_SelectSound.Size = New System.Drawing.Size(144, 22)
        Me.alarm_SelectSound.TabIndex = 2001
        Me.alarm_SelectSound.Text = "Sound auswählen"
        '
        'alarm_AlarmLevelLabel
        '
        Me.alarm_AlarmLevelLabel.Location = New System.Drawing.Point(8, 24)
        Me.alarm_AlarmLevelLabel.Name = "alarm_AlarmLevelLabel"
        Me.alarm_AlarmLevelLabel.Size = New System.Drawing.Size(304, 20)
        Me.alarm_AlarmLevelLabel.TabIndex = 204
        Me.alarm_AlarmLevelLabel.Text = "Notabschaltung bei unterschreiten des Füllstandes von: %"
        Me.alarm_AlarmLevelLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_AlarmLevel
        '
        Me.alarm_AlarmLevel.BackColor = System.Drawing.SystemColors.Control
        Me.alarm_AlarmLevel.BackColor1 = System.Drawing.SystemColors.Control
        Me.alarm_AlarmLevel.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.alarm_AlarmLevel.Digits = 0
        Me.alarm_AlarmLevel.EditColor = System.Drawing.Color.Wheat
        Me.alarm_AlarmLevel.InputType = MivoTix.NumEditType.IntegerInput
        Me.alarm_AlarmLevel.Location = New System.Drawing.Point(312, 24)
        Me.alarm_AlarmLevel.LockEnable = True
        Me.alarm_AlarmLevel.Max = 100
        Me.alarm_AlarmLevel.MaxLength = 3
        Me.alarm_AlarmLevel.Min = 1
        Me.alarm_AlarmLevel.Name = "alarm_AlarmLevel"
        Me.alarm_AlarmLevel.Size = New System.Drawing.Size(80, 20)
        Me.alarm_AlarmLevel.SkaleFaktor = 1
        Me.alarm_AlarmLevel.SliderAlpha = 60
        Me.alarm_AlarmLevel.SliderColor = System.Drawing.Color.Gray
        Me.alarm_AlarmLevel.SliderEnable = True
        Me.alarm_AlarmLevel.TabIndex = 2000
        Me.alarm_AlarmLevel.Text = "30"
        Me.alarm_AlarmLevel.Value = 30
        Me.alarm_AlarmLevel.ValueInt = 30
        '
        'alarm_SoundPath
        '
        Me.alarm_SoundPath.BackColor = System.Drawing.SystemColors.Control
        Me.alarm_SoundPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.alarm_SoundPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.alarm_SoundPath.Digits = 0
        Me.alarm_SoundPath.EditColor = System.Drawing.Color.Wheat
        Me.alarm_SoundPath.InputType = MivoTix.NumEditType.TimeInput
        Me.alarm_SoundPath.Location = New System.Drawing.Point(160, 56)
        Me.alarm_SoundPath.LockEnable = True
        Me.alarm_SoundPath.Max = 1000
        Me.alarm_SoundPath.MaxLength = 255
        Me.alarm_SoundPath.Min = 0
        Me.alarm_SoundPath.Name = "alarm_SoundPath"
        Me.alarm_SoundPath.Size = New System.Drawing.Size(232, 20)
        Me.alarm_SoundPath.SkaleFaktor = 1
        Me.alarm_SoundPath.SliderAlpha = 70
        Me.alarm_SoundPath.SliderColor = System.Drawing.SystemColors.Control
        Me.alarm_SoundPath.SliderEnable = False
        Me.alarm_SoundPath.TabIndex = 2002
        Me.alarm_SoundPath.Text = ""
        Me.alarm_SoundPath.Value = 100
        Me.alarm_SoundPath.ValueInt = 100
        '
        'alarm_GroupSwitch
        '
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_AckDown)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_DownDeactivateLabel)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_DownDeactivate)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_PcDownTimeLabel)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_PcDownTime)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkDoNothing)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkDoNothingLabel)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkSleep)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkSleepLabel)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkRestart)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkRestartLabel)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkStandby)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkStandbyLabel)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkPcOff)
        Me.alarm_GroupSwitch.Controls.Add(Me.alarm_ChkPcOffLabel)
        Me.alarm_GroupSwitch.Location = New System.Drawing.Point(24, 168)
        Me.alarm_GroupSwitch.Name = "alarm_GroupSwitch"
        Me.alarm_GroupSwitch.Size = New System.Drawing.Size(408, 240)
        Me.alarm_GroupSwitch.TabIndex = 216
        Me.alarm_GroupSwitch.TabStop = False
        Me.alarm_GroupSwitch.Text = "Notabschaltung"
        '
        'alarm_AckDown
        '
        Me.alarm_AckDown.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.alarm_AckDown.Location = New System.Drawing.Point(280, 200)
        Me.alarm_AckDown.Name = "alarm_AckDown"
        Me.alarm_AckDown.Size = New System.Drawing.Size(104, 22)
        Me.alarm_AckDown.TabIndex = 2012
        Me.alarm_AckDown.Text = "Quittiere Alarm"
        '
        'alarm_DownDeactivateLabel
        '
        Me.alarm_DownDeactivateLabel.Location = New System.Drawing.Point(8, 176)
        Me.alarm_DownDeactivateLabel.Name = "alarm_DownDeactivateLabel"
        Me.alarm_DownDeactivateLabel.Size = New System.Drawing.Size(304, 20)
        Me.alarm_DownDeactivateLabel.TabIndex = 231
        Me.alarm_DownDeactivateLabel.Text = "Notabschaltung für die nächsten Minuten deaktivieren"
        Me.alarm_DownDeactivateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_DownDeactivate
        '
        Me.alarm_DownDeactivate.BackColor = System.Drawing.SystemColors.Control
        Me.alarm_DownDeactivate.BackColor1 = System.Drawing.SystemColors.Control
        Me.alarm_DownDeactivate.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.alarm_DownDeactivate.Digits = 0
        Me.alarm_DownDeactivate.EditColor = System.Drawing.Color.Wheat
        Me.alarm_DownDeactivate.InputType = MivoTix.NumEditType.IntegerInput
        Me.alarm_DownDeactivate.Location = New System.Drawing.Point(312, 176)
        Me.alarm_DownDeactivate.LockEnable = True
        Me.alarm_DownDeactivate.Max = 300
        Me.alarm_DownDeactivate.MaxLength = 3
        Me.alarm_DownDeactivate.Min = 1
        Me.alarm_DownDeactivate.Name = "alarm_DownDeactivate"
        Me.alarm_DownDeactivate.Size = New System.Drawing.Size(72, 20)
        Me.alarm_DownDeactivate.SkaleFaktor = 1
        Me.alarm_DownDeactivate.SliderAlpha = 60
        Me.alarm_DownDeactivate.SliderColor = System.Drawing.Color.Gray
        Me.alarm_DownDeactivate.SliderEnable = True
        Me.alarm_DownDeactivate.TabIndex = 2011
        Me.alarm_DownDeactivate.Text = "10"
        Me.alarm_DownDeactivate.Value = 10
        Me.alarm_DownDeactivate.ValueInt = 10
        '
        'alarm_PcDownTimeLabel
        '
        Me.alarm_PcDownTimeLabel.Location = New System.Drawing.Point(8, 24)
        Me.alarm_PcDownTimeLabel.Name = "alarm_PcDownTimeLabel"
        Me.alarm_PcDownTimeLabel.Size = New System.Drawing.Size(280, 20)
        Me.alarm_PcDownTimeLabel.TabIndex = 229
        Me.alarm_PcDownTimeLabel.Text = "Alarmtimeout für die Software Notabschaltung in Sek."
        Me.alarm_PcDownTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_PcDownTime
        '
        Me.alarm_PcDownTime.BackColor = System.Drawing.SystemColors.Control
        Me.alarm_PcDownTime.BackColor1 = System.Drawing.SystemColors.Control
        Me.alarm_PcDownTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.alarm_PcDownTime.Digits = 0
        Me.alarm_PcDownTime.EditColor = System.Drawing.Color.Wheat
        Me.alarm_PcDownTime.InputType = MivoTix.NumEditType.IntegerInput
        Me.alarm_PcDownTime.Location = New System.Drawing.Point(296, 24)
        Me.alarm_PcDownTime.LockEnable = True
        Me.alarm_PcDownTime.Max = 300
        Me.alarm_PcDownTime.MaxLength = 3
        Me.alarm_PcDownTime.Min = 1
        Me.alarm_PcDownTime.Name = "alarm_PcDownTime"
        Me.alarm_PcDownTime.Size = New System.Drawing.Size(88, 20)
        Me.alarm_PcDownTime.SkaleFaktor = 1
        Me.alarm_PcDownTime.SliderAlpha = 60
        Me.alarm_PcDownTime.SliderColor = System.Drawing.Color.Gray
        Me.alarm_PcDownTime.SliderEnable = True
        Me.alarm_PcDownTime.TabIndex = 2005
        Me.alarm_PcDownTime.Text = "10"
        Me.alarm_PcDownTime.Value = 10
        Me.alarm_PcDownTime.ValueInt = 10
        '
        'alarm_ChkDoNothing
        '
        Me.alarm_ChkDoNothing.BackColor = System.Drawing.Color.White
        Me.alarm_ChkDoNothing.BackgroundImage = CType(resources.GetObject("alarm_ChkDoNothing.BackgroundImage"), System.Drawing.Image)
        Me.alarm_ChkDoNothing.ChangeStatus = True
        Me.alarm_ChkDoNothing.Checked = False
        Me.alarm_ChkDoNothing.FalseColor = System.Drawing.Color.White
        Me.alarm_ChkDoNothing.FalseImage = CType(resources.GetObject("alarm_ChkDoNothing.FalseImage"), System.Drawing.Image)
        Me.alarm_ChkDoNothing.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_ChkDoNothing.Location = New System.Drawing.Point(368, 144)
        Me.alarm_ChkDoNothing.Name = "alarm_ChkDoNothing"
        Me.alarm_ChkDoNothing.Size = New System.Drawing.Size(16, 16)
        Me.alarm_ChkDoNothing.TabIndex = 2010
        Me.alarm_ChkDoNothing.TrueColor = System.Drawing.Color.White
        Me.alarm_ChkDoNothing.TrueImage = CType(resources.GetObject("alarm_ChkDoNothing.TrueImage"), System.Drawing.Image)
        '
        'alarm_ChkDoNothingLabel
        '
        Me.alarm_ChkDoNothingLabel.Location = New System.Drawing.Point(200, 144)
        Me.alarm_ChkDoNothingLabel.Name = "alarm_ChkDoNothingLabel"
        Me.alarm_ChkDoNothingLabel.Size = New System.Drawing.Size(168, 16)
        Me.alarm_ChkDoNothingLabel.TabIndex = 226
        Me.alarm_ChkDoNothingLabel.Text = "nichts machen"
        Me.alarm_ChkDoNothingLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_ChkSleep
        '
        Me.alarm_ChkSleep.BackColor = System.Drawing.Color.White
        Me.alarm_ChkSleep.BackgroundImage = CType(resources.GetObject("alarm_ChkSleep.BackgroundImage"), System.Drawing.Image)
        Me.alarm_ChkSleep.ChangeStatus = True
        Me.alarm_ChkSleep.Checked = False
        Me.alarm_ChkSleep.FalseColor = System.Drawing.Color.White
        Me.alarm_ChkSleep.FalseImage = CType(resources.GetObject("alarm_ChkSleep.FalseImage"), System.Drawing.Image)
        Me.alarm_ChkSleep.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_ChkSleep.Location = New System.Drawing.Point(368, 120)
        Me.alarm_ChkSleep.Name = "alarm_ChkSleep"
        Me.alarm_ChkSleep.Size = New System.Drawing.Size(16, 16)
        Me.alarm_ChkSleep.TabIndex = 2009
        Me.alarm_ChkSleep.TrueColor = System.Drawing.Color.Lime
        Me.alarm_ChkSleep.TrueImage = CType(resources.GetObject("alarm_ChkSleep.TrueImage"), System.Drawing.Image)
        '
        'alarm_ChkSleepLabel
        '
        Me.alarm_ChkSleepLabel.Location = New System.Drawing.Point(200, 120)
        Me.alarm_ChkSleepLabel.Name = "alarm_ChkSleepLabel"
        Me.alarm_ChkSleepLabel.Size = New System.Drawing.Size(168, 16)
        Me.alarm_ChkSleepLabel.TabIndex = 222
        Me.alarm_ChkSleepLabel.Text = "PC in Ruhezustand"
        Me.alarm_ChkSleepLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_ChkRestart
        '
        Me.alarm_ChkRestart.BackColor = System.Drawing.Color.White
        Me.alarm_ChkRestart.BackgroundImage = CType(resources.GetObject("alarm_ChkRestart.BackgroundImage"), System.Drawing.Image)
        Me.alarm_ChkRestart.ChangeStatus = True
        Me.alarm_ChkRestart.Checked = False
        Me.alarm_ChkRestart.FalseColor = System.Drawing.Color.White
        Me.alarm_ChkRestart.FalseImage = CType(resources.GetObject("alarm_ChkRestart.FalseImage"), System.Drawing.Image)
        Me.alarm_ChkRestart.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_ChkRestart.Location = New System.Drawing.Point(368, 96)
        Me.alarm_ChkRestart.Name = "alarm_ChkRestart"
        Me.alarm_ChkRestart.Size = New System.Drawing.Size(16, 16)
        Me.alarm_ChkRestart.TabIndex = 2008
        Me.alarm_ChkRestart.TrueColor = System.Drawing.Color.Lime
        Me.alarm_ChkRestart.TrueImage = CType(resources.GetObject("alarm_ChkRestart.TrueImage"), System.Drawing.Image)
        '
        'alarm_ChkRestartLabel
        '
        Me.alarm_ChkRestartLabel.Location = New System.Drawing.Point(200, 96)
        Me.alarm_ChkRestartLabel.Name = "alarm_ChkRestartLabel"
        Me.alarm_ChkRestartLabel.Size = New System.Drawing.Size(168, 16)
        Me.alarm_ChkRestartLabel.TabIndex = 220
        Me.alarm_ChkRestartLabel.Text = "PC neu starten"
        Me.alarm_ChkRestartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_ChkStandby
        '
        Me.alarm_ChkStandby.BackColor = System.Drawing.Color.White
        Me.alarm_ChkStandby.BackgroundImage = CType(resources.GetObject("alarm_ChkStandby.BackgroundImage"), System.Drawing.Image)
        Me.alarm_ChkStandby.ChangeStatus = True
        Me.alarm_ChkStandby.Checked = False
        Me.alarm_ChkStandby.FalseColor = System.Drawing.Color.White
        Me.alarm_ChkStandby.FalseImage = CType(resources.GetObject("alarm_ChkStandby.FalseImage"), System.Drawing.Image)
        Me.alarm_ChkStandby.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_ChkStandby.Location = New System.Drawing.Point(368, 72)
        Me.alarm_ChkStandby.Name = "alarm_ChkStandby"
        Me.alarm_ChkStandby.Size = New System.Drawing.Size(16, 16)
        Me.alarm_ChkStandby.TabIndex = 2007
        Me.alarm_ChkStandby.TrueColor = System.Drawing.Color.Lime
        Me.alarm_ChkStandby.TrueImage = CType(resources.GetObject("alarm_ChkStandby.TrueImage"), System.Drawing.Image)
        '
        'alarm_ChkStandbyLabel
        '
        Me.alarm_ChkStandbyLabel.Location = New System.Drawing.Point(200, 72)
        Me.alarm_ChkStandbyLabel.Name = "alarm_ChkStandbyLabel"
        Me.alarm_ChkStandbyLabel.Size = New System.Drawing.Size(168, 16)
        Me.alarm_ChkStandbyLabel.TabIndex = 218
        Me.alarm_ChkStandbyLabel.Text = "Standbymodus"
        Me.alarm_ChkStandbyLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'alarm_ChkPcOff
        '
        Me.alarm_ChkPcOff.BackColor = System.Drawing.Color.White
        Me.alarm_ChkPcOff.BackgroundImage = CType(resources.GetObject("alarm_ChkPcOff.BackgroundImage"), System.Drawing.Image)
        Me.alarm_ChkPcOff.ChangeStatus = True
        Me.alarm_ChkPcOff.Checked = False
        Me.alarm_ChkPcOff.FalseColor = System.Drawing.Color.White
        Me.alarm_ChkPcOff.FalseImage = CType(resources.GetObject("alarm_ChkPcOff.FalseImage"), System.Drawing.Image)
        Me.alarm_ChkPcOff.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.alarm_ChkPcOff.Location = New System.Drawing.Point(368, 48)
        Me.alarm_ChkPcOff.Name = "alarm_ChkPcOff"
        Me.alarm_ChkPcOff.Size = New System.Drawing.Size(16, 16)
        Me.alarm_ChkPcOff.TabIndex = 2006
        Me.alarm_ChkPcOff.TrueColor = System.Drawing.Color.Lime
        Me.alarm_ChkPcOff.TrueImage = CType(resources.GetObject("alarm_ChkPcOff.TrueImage"), System.Drawing.Image)
        '
        'alarm_ChkPcOffLabel
        '
        Me.alarm_ChkPcOffLabel.Location = New System.Drawing.Point(200, 48)
        Me.alarm_ChkPcOffLabel.Name = "alarm_ChkPcOffLabel"
        Me.alarm_ChkPcOffLabel.Size = New System.Drawing.Size(168, 16)
        Me.alarm_ChkPcOffLabel.TabIndex = 216
        Me.alarm_ChkPcOffLabel.Text = "PC Ausschalten"
        Me.alarm_ChkPcOffLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'dc_Xml
        '
        Me.dc_Xml.Controls.Add(Me.xml_GroupDataExport)
        Me.dc_Xml.Controls.Add(Me.xml_GroupXmlExport)
        Me.dc_Xml.Guid = New System.Guid("b6841da1-f8e8-435d-85ab-3c8026860077")
        Me.dc_Xml.Location = New System.Drawing.Point(5, 33)
        Me.dc_Xml.Name = "dc_Xml"
        Me.dc_Xml.Size = New System.Drawing.Size(712, 509)
        Me.dc_Xml.TabIndex = 12
        Me.dc_Xml.Text = "XML"
        '
        'xml_GroupDataExport
        '
        Me.xml_GroupDataExport.Controls.Add(Me.xml_Export)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_SelectExportFile)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_SelectExportFilePath)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_FoundDataSets)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_NowEnable)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_NowEnableLabel)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_StartLabel)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_StartTimeSelect)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_StartDateSelect)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_EndLabel)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_EndTimeSelect)
        Me.xml_GroupDataExport.Controls.Add(Me.xml_EndDateSelect)
        Me.xml_GroupDataExport.Location = New System.Drawing.Point(13, 152)
        Me.xml_GroupDataExport.Name = "xml_GroupDataExport"
        Me.xml_GroupDataExport.Size = New System.Drawing.Size(688, 160)
        Me.xml_GroupDataExport.TabIndex = 3
        Me.xml_GroupDataExport.TabStop = False
        Me.xml_GroupDataExport.Text = "Datensätze als XML Exportieren"
        '
        'xml_Export
        '
        Me.xml_Export.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xml_Export.Location = New System.Drawing.Point(8, 112)
        Me.xml_Export.Name = "xml_Export"
        Me.xml_Export.Size = New System.Drawing.Size(216, 22)
        Me.xml_Export.TabIndex = 15015
        Me.xml_Export.Text = "exportieren"
        '
        'xml_SelectExportFile
        '
        Me.xml_SelectExportFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xml_SelectExportFile.Location = New System.Drawing.Point(8, 80)
        Me.xml_SelectExportFile.Name = "xml_SelectExportFile"
        Me.xml_SelectExportFile.Size = New System.Drawing.Size(216, 22)
        Me.xml_SelectExportFile.TabIndex = 15013
        Me.xml_SelectExportFile.Text = "Datei auswählen"
        '
        'xml_SelectExportFilePath
        '
        Me.xml_SelectExportFilePath.BackColor = System.Drawing.SystemColors.Control
        Me.xml_SelectExportFilePath.BackColor1 = System.Drawing.SystemColors.Control
        Me.xml_SelectExportFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xml_SelectExportFilePath.Digits = 0
        Me.xml_SelectExportFilePath.EditColor = System.Drawing.Color.Wheat
        Me.xml_SelectExportFilePath.InputType = MivoTix.NumEditType.TimeInput
        Me.xml_SelectExportFilePath.Location = New System.Drawing.Point(240, 80)
        Me.xml_SelectExportFilePath.LockEnable = True
        Me.xml_SelectExportFilePath.Max = 1000
        Me.xml_SelectExportFilePath.MaxLength = 255
        Me.xml_SelectExportFilePath.Min = 0
        Me.xml_SelectExportFilePath.Name = "xml_SelectExportFilePath"
        Me.xml_SelectExportFilePath.Size = New System.Drawing.Size(424, 20)
        Me.xml_SelectExportFilePath.SkaleFaktor = 1
        Me.xml_SelectExportFilePath.SliderAlpha = 70
        Me.xml_SelectExportFilePath.SliderColor = System.Drawing.SystemColors.Control
        Me.xml_SelectExportFilePath.SliderEnable = False
        Me.xml_SelectExportFilePath.TabIndex = 15014
        Me.xml_SelectExportFilePath.Text = ""
        Me.xml_SelectExportFilePath.Value = 100
        Me.xml_SelectExportFilePath.ValueInt = 100
        '
        'xml_FoundDataSets
        '
        Me.xml_FoundDataSets.Location = New System.Drawing.Point(496, 24)
        Me.xml_FoundDataSets.Name = "xml_FoundDataSets"
        Me.xml_FoundDataSets.Size = New System.Drawing.Size(184, 20)
        Me.xml_FoundDataSets.TabIndex = 10013
        Me.xml_FoundDataSets.Text = "gefundene Datensätze:"
        Me.xml_FoundDataSets.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xml_NowEnable
        '
        Me.xml_NowEnable.BackColor = System.Drawing.Color.White
        Me.xml_NowEnable.BackgroundImage = CType(resources.GetObject("xml_NowEnable.BackgroundImage"), System.Drawing.Image)
        Me.xml_NowEnable.ChangeStatus = True
        Me.xml_NowEnable.Checked = False
        Me.xml_NowEnable.FalseColor = System.Drawing.Color.White
        Me.xml_NowEnable.FalseImage = CType(resources.GetObject("xml_NowEnable.FalseImage"), System.Drawing.Image)
        Me.xml_NowEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.xml_NowEnable.Location = New System.Drawing.Point(496, 48)
        Me.xml_NowEnable.Name = "xml_NowEnable"
        Me.xml_NowEnable.Size = New System.Drawing.Size(16, 16)
        Me.xml_NowEnable.TabIndex = 10018
        Me.xml_NowEnable.TrueColor = System.Drawing.Color.Lime
        Me.xml_NowEnable.TrueImage = CType(resources.GetObject("xml_NowEnable.TrueImage"), System.Drawing.Image)
        '
        'xml_NowEnableLabel
        '
        Me.xml_NowEnableLabel.Location = New System.Drawing.Point(520, 48)
        Me.xml_NowEnableLabel.Name = "xml_NowEnableLabel"
        Me.xml_NowEnableLabel.Size = New System.Drawing.Size(160, 20)
        Me.xml_NowEnableLabel.TabIndex = 10012
        Me.xml_NowEnableLabel.Text = "Jetzt"
        Me.xml_NowEnableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xml_StartLabel
        '
        Me.xml_StartLabel.Location = New System.Drawing.Point(8, 24)
        Me.xml_StartLabel.Name = "xml_StartLabel"
        Me.xml_StartLabel.Size = New System.Drawing.Size(168, 20)
        Me.xml_StartLabel.TabIndex = 10011
        Me.xml_StartLabel.Text = "StartBereich LogDaten"
        Me.xml_StartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xml_StartTimeSelect
        '
        Me.xml_StartTimeSelect.BackColor = System.Drawing.SystemColors.Control
        Me.xml_StartTimeSelect.BackColor1 = System.Drawing.SystemColors.Control
        Me.xml_StartTimeSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xml_StartTimeSelect.Digits = 0
        Me.xml_StartTimeSelect.EditColor = System.Drawing.Color.Wheat
        Me.xml_StartTimeSelect.InputType = MivoTix.NumEditType.TimeInput
        Me.xml_StartTimeSelect.Location = New System.Drawing.Point(384, 24)
        Me.xml_StartTimeSelect.LockEnable = True
        Me.xml_StartTimeSelect.Max = 1000
        Me.xml_StartTimeSelect.MaxLength = 15
        Me.xml_StartTimeSelect.Min = 0
        Me.xml_StartTimeSelect.Name = "xml_StartTimeSelect"
        Me.xml_StartTimeSelect.Size = New System.Drawing.Size(96, 20)
        Me.xml_StartTimeSelect.SkaleFaktor = 1
        Me.xml_StartTimeSelect.SliderAlpha = 70
        Me.xml_StartTimeSelect.SliderColor = System.Drawing.SystemColors.Control
        Me.xml_StartTimeSelect.SliderEnable = False
        Me.xml_StartTimeSelect.TabIndex = 10015
        Me.xml_StartTimeSelect.Text = "00:00:00"
        Me.xml_StartTimeSelect.Value = 100
        Me.xml_StartTimeSelect.ValueInt = 100
        '
        'xml_StartDateSelect
        '
        Me.xml_StartDateSelect.Location = New System.Drawing.Point(176, 24)
        Me.xml_StartDateSelect.Name = "xml_StartDateSelect"
        Me.xml_StartDateSelect.TabIndex = 10014
        '
        'xml_EndLabel
        '
        Me.xml_EndLabel.Location = New System.Drawing.Point(8, 48)
        Me.xml_EndLabel.Name = "xml_EndLabel"
        Me.xml_EndLabel.Size = New System.Drawing.Size(168, 20)
        Me.xml_EndLabel.TabIndex = 10010
        Me.xml_EndLabel.Text = "EndBereich LogDaten"
        Me.xml_EndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xml_EndTimeSelect
        '
        Me.xml_EndTimeSelect.BackColor = System.Drawing.SystemColors.Control
        Me.xml_EndTimeSelect.BackColor1 = System.Drawing.SystemColors.Control
        Me.xml_EndTimeSelect.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xml_EndTimeSelect.Digits = 0
        Me.xml_EndTimeSelect.EditColor = System.Drawing.Color.Wheat
        Me.xml_EndTimeSelect.InputType = MivoTix.NumEditType.TimeInput
        Me.xml_EndTimeSelect.Location = New System.Drawing.Point(384, 48)
        Me.xml_EndTimeSelect.LockEnable = True
        Me.xml_EndTimeSelect.Max = 1000
        Me.xml_EndTimeSelect.MaxLength = 15
        Me.xml_EndTimeSelect.Min = 0
        Me.xml_EndTimeSelect.Name = "xml_EndTimeSelect"
        Me.xml_EndTimeSelect.Size = New System.Drawing.Size(96, 20)
        Me.xml_EndTimeSelect.SkaleFaktor = 1
        Me.xml_EndTimeSelect.SliderAlpha = 70
        Me.xml_EndTimeSelect.SliderColor = System.Drawing.SystemColors.Control
        Me.xml_EndTimeSelect.SliderEnable = False
        Me.xml_EndTimeSelect.TabIndex = 10017
        Me.xml_EndTimeSelect.Text = "00:00:00"
        Me.xml_EndTimeSelect.Value = 100
        Me.xml_EndTimeSelect.ValueInt = 100
        '
        'xml_EndDateSelect
        '
        Me.xml_EndDateSelect.Location = New System.Drawing.Point(176, 48)
        Me.xml_EndDateSelect.Name = "xml_EndDateSelect"
        Me.xml_EndDateSelect.TabIndex = 10016
        '
        'xml_GroupXmlExport
        '
        Me.xml_GroupXmlExport.Controls.Add(Me.xml_ExportSelectFile)
        Me.xml_GroupXmlExport.Controls.Add(Me.xml_ExportFilePath)
        Me.xml_GroupXmlExport.Controls.Add(Me.xml_ExportTimeLabel)
        Me.xml_GroupXmlExport.Controls.Add(Me.xml_ExportTime)
        Me.xml_GroupXmlExport.Controls.Add(Me.xml_ExportEnable)
        Me.xml_GroupXmlExport.Controls.Add(Me.xml_ExportEnableLabel)
        Me.xml_GroupXmlExport.Location = New System.Drawing.Point(13, 16)
        Me.xml_GroupXmlExport.Name = "xml_GroupXmlExport"
        Me.xml_GroupXmlExport.Size = New System.Drawing.Size(688, 128)
        Me.xml_GroupXmlExport.TabIndex = 2
        Me.xml_GroupXmlExport.TabStop = False
        Me.xml_GroupXmlExport.Text = "XML Daten ausgeben"
        '
        'xml_ExportSelectFile
        '
        Me.xml_ExportSelectFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.xml_ExportSelectFile.Location = New System.Drawing.Point(8, 88)
        Me.xml_ExportSelectFile.Name = "xml_ExportSelectFile"
        Me.xml_ExportSelectFile.Size = New System.Drawing.Size(216, 22)
        Me.xml_ExportSelectFile.TabIndex = 15011
        Me.xml_ExportSelectFile.Text = "Datei auswählen"
        '
        'xml_ExportFilePath
        '
        Me.xml_ExportFilePath.BackColor = System.Drawing.SystemColors.Control
        Me.xml_ExportFilePath.BackColor1 = System.Drawing.SystemColors.Control
        Me.xml_ExportFilePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xml_ExportFilePath.Digits = 0
        Me.xml_ExportFilePath.EditColor = System.Drawing.Color.Wheat
        Me.xml_ExportFilePath.InputType = MivoTix.NumEditType.TimeInput
        Me.xml_ExportFilePath.Location = New System.Drawing.Point(240, 88)
        Me.xml_ExportFilePath.LockEnable = True
        Me.xml_ExportFilePath.Max = 1000
        Me.xml_ExportFilePath.MaxLength = 255
        Me.xml_ExportFilePath.Min = 0
        Me.xml_ExportFilePath.Name = "xml_ExportFilePath"
        Me.xml_ExportFilePath.Size = New System.Drawing.Size(424, 20)
        Me.xml_ExportFilePath.SkaleFaktor = 1
        Me.xml_ExportFilePath.SliderAlpha = 70
        Me.xml_ExportFilePath.SliderColor = System.Drawing.SystemColors.Control
        Me.xml_ExportFilePath.SliderEnable = False
        Me.xml_ExportFilePath.TabIndex = 15012
        Me.xml_ExportFilePath.Text = ""
        Me.xml_ExportFilePath.Value = 100
        Me.xml_ExportFilePath.ValueInt = 100
        '
        'xml_ExportTimeLabel
        '
        Me.xml_ExportTimeLabel.Location = New System.Drawing.Point(8, 56)
        Me.xml_ExportTimeLabel.Name = "xml_ExportTimeLabel"
        Me.xml_ExportTimeLabel.Size = New System.Drawing.Size(232, 20)
        Me.xml_ExportTimeLabel.TabIndex = 15009
        Me.xml_ExportTimeLabel.Text = "Ausgabegeschwindigkeit in sek"
        Me.xml_ExportTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'xml_ExportTime
        '
        Me.xml_ExportTime.BackColor = System.Drawing.SystemColors.Control
        Me.xml_ExportTime.BackColor1 = System.Drawing.SystemColors.Control
        Me.xml_ExportTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.xml_ExportTime.Digits = 0
        Me.xml_ExportTime.EditColor = System.Drawing.Color.Wheat
        Me.xml_ExportTime.InputType = MivoTix.NumEditType.IntegerInput
        Me.xml_ExportTime.Location = New System.Drawing.Point(256, 56)
        Me.xml_ExportTime.LockEnable = True
        Me.xml_ExportTime.Max = 60
        Me.xml_ExportTime.MaxLength = 2
        Me.xml_ExportTime.Min = 1
        Me.xml_ExportTime.Name = "xml_ExportTime"
        Me.xml_ExportTime.Size = New System.Drawing.Size(56, 20)
        Me.xml_ExportTime.SkaleFaktor = 1
        Me.xml_ExportTime.SliderAlpha = 60
        Me.xml_ExportTime.SliderColor = System.Drawing.Color.Gray
        Me.xml_ExportTime.SliderEnable = True
        Me.xml_ExportTime.TabIndex = 15010
        Me.xml_ExportTime.Text = "2"
        Me.xml_ExportTime.Value = 2
        Me.xml_ExportTime.ValueInt = 2
        '
        'xml_ExportEnable
        '
        Me.xml_ExportEnable.BackColor = System.Drawing.Color.White
        Me.xml_ExportEnable.BackgroundImage = CType(resources.GetObject("xml_ExportEnable.BackgroundImage"), System.Drawing.Image)
        Me.xml_ExportEnable.ChangeStatus = True
        Me.xml_ExportEnable.Checked = False
        Me.xml_ExportEnable.FalseColor = System.Drawing.Color.White
        Me.xml_ExportEnable.FalseImage = CType(resources.GetObject("xml_ExportEnable.FalseImage"), System.Drawing.Image)
        Me.xml_ExportEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.xml_ExportEnable.Location = New System.Drawing.Point(8, 24)
        Me.xml_ExportEnable.Name = "xml_ExportEnable"
        Me.xml_ExportEnable.Size = New System.Drawing.Size(16, 16)
        Me.xml_ExportEnable.TabIndex = 15008
        Me.xml_ExportEnable.TrueColor = System.Drawing.Color.Lime
        Me.xml_ExportEnable.TrueImage = CType(resources.GetObject("xml_ExportEnable.TrueImage"), System.Drawing.Image)
        '
        'xml_ExportEnableLabel
        '
        Me.xml_ExportEnableLabel.Location = New System.Drawing.Point(32, 24)
        Me.xml_ExportEnableLabel.Name = "xml_ExportEnableLabel"
        Me.xml_ExportEnableLabel.Size = New System.Drawing.Size(632, 16)
        Me.xml_ExportEnableLabel.TabIndex = 15007
        Me.xml_ExportEnableLabel.Text = "Starte automatische Datenausgabe"
        Me.xml_ExportEnableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'frm_tubemeter_Rev1
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(722, 569)
        Me.Controls.Add(Me.DocumentContainer)
        Me.Controls.Add(Me.MenuBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frm_tubemeter_Rev1"
        Me.Text = "tubemeter"
        Me.DocumentContainer.ResumeLayout(False)
        Me.dc_trace.ResumeLayout(False)
        Me.trace_Group1.ResumeLayout(False)
        CType(Me.trace_Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.dc_tubemeter.ResumeLayout(False)
        Me.tubemeter_GroupAbout.ResumeLayout(False)
        Me.tubemeter_TubmeterGroup.ResumeLayout(False)
        Me.dc_Alarm.ResumeLayout(False)
        Me.alarm_LevelGroup.ResumeLayout(False)
        Me.alarm_groupSound.ResumeLayout(False)
        Me.alarm_GroupSwitch.ResumeLayout(False)
        Me.dc_Xml.ResumeLayout(False)
        Me.xml_GroupDataExport.ResumeLayout(False)
        Me.xml_GroupXmlExport.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
