Partial Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten der Prozedur ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_multiswitch_Rev141))
        Me.MenuBar1 = New TD.SandBar.MenuBar
        Me.mnu_multiswitch = New TD.SandBar.MenuBarItem
        Me.mnu_MultiswitchSaveData = New TD.SandBar.MenuButtonItem
        Me.mnu_flash = New TD.SandBar.MenuButtonItem
        Me.mnu_DisplayDefault = New TD.SandBar.MenuButtonItem
        Me.dc_Out = New TD.SandDock.DockControl
        Me.rel_GroupRelais = New System.Windows.Forms.GroupBox
        Me.rel_OnOff = New MivoTix.BitButton
        Me.rel_OnOffLabel = New MivoTix.Label
        Me.amp_GroupBit = New System.Windows.Forms.GroupBox
        Me.amp_Out8Label = New MivoTix.Label
        Me.amp_Out8 = New MivoTix.BitButton
        Me.amp_Out7 = New MivoTix.BitButton
        Me.amp_Out6 = New MivoTix.BitButton
        Me.amp_Out5 = New MivoTix.BitButton
        Me.amp_Out4 = New MivoTix.BitButton
        Me.amp_Out3 = New MivoTix.BitButton
        Me.amp_Out2 = New MivoTix.BitButton
        Me.amp_Out7Label = New MivoTix.Label
        Me.amp_Out6Label = New MivoTix.Label
        Me.amp_Out5Label = New MivoTix.Label
        Me.amp_Out4Label = New MivoTix.Label
        Me.amp_Out3Label = New MivoTix.Label
        Me.amp_Out2Label = New MivoTix.Label
        Me.amp_Out1Label = New MivoTix.Label
        Me.amp_Out1 = New MivoTix.BitButton
        Me.amp_PwmGroup = New System.Windows.Forms.GroupBox
        Me.amp_Pwm8Label = New MivoTix.Label
        Me.amp_Pwm7Label = New MivoTix.Label
        Me.amp_Pwm6Label = New MivoTix.Label
        Me.amp_Pwm5Label = New MivoTix.Label
        Me.amp_Pwm4Label = New MivoTix.Label
        Me.amp_Pwm3Label = New MivoTix.Label
        Me.amp_Pwm2Label = New MivoTix.Label
        Me.amp_Pwm1Label = New MivoTix.Label
        Me.amp_Pwm8 = New MivoTix.TextBox
        Me.amp_Pwm7 = New MivoTix.TextBox
        Me.amp_Pwm6 = New MivoTix.TextBox
        Me.amp_Pwm5 = New MivoTix.TextBox
        Me.amp_Pwm4 = New MivoTix.TextBox
        Me.amp_Pwm3 = New MivoTix.TextBox
        Me.amp_Pwm2 = New MivoTix.TextBox
        Me.amp_Pwm1 = New MivoTix.TextBox
        Me.led_GroupBit = New System.Windows.Forms.GroupBox
        Me.led_Out8 = New MivoTix.BitButton
        Me.led_Out7 = New MivoTix.BitButton
        Me.led_Out6 = New MivoTix.BitButton
        Me.led_Out5 = New MivoTix.BitButton
        Me.led_Out4 = New MivoTix.BitButton
        Me.led_Out3 = New MivoTix.BitButton
        Me.led_Out2 = New MivoTix.BitButton
        Me.led_Out8Label = New MivoTix.Label
        Me.led_Out7Label = New MivoTix.Label
        Me.led_Out6Label = New MivoTix.Label
        Me.led_Out5Label = New MivoTix.Label
        Me.led_Out4Label = New MivoTix.Label
        Me.led_Out3Label = New MivoTix.Label
        Me.led_Out2Label = New MivoTix.Label
        Me.led_Out1Label = New MivoTix.Label
        Me.led_Out1 = New MivoTix.BitButton
        Me.led_PwmGroup = New System.Windows.Forms.GroupBox
        Me.led_Pwm8Label = New MivoTix.Label
        Me.led_Pwm7Label = New MivoTix.Label
        Me.led_Pwm6Label = New MivoTix.Label
        Me.led_Pwm5Label = New MivoTix.Label
        Me.led_Pwm4Label = New MivoTix.Label
        Me.led_Pwm3Label = New MivoTix.Label
        Me.led_Pwm2Label = New MivoTix.Label
        Me.led_Pwm1Label = New MivoTix.Label
        Me.led_Pwm8 = New MivoTix.TextBox
        Me.led_Pwm7 = New MivoTix.TextBox
        Me.led_Pwm6 = New MivoTix.TextBox
        Me.led_Pwm5 = New MivoTix.TextBox
        Me.led_Pwm4 = New MivoTix.TextBox
        Me.led_Pwm3 = New MivoTix.TextBox
        Me.led_Pwm2 = New MivoTix.TextBox
        Me.led_Pwm1 = New MivoTix.TextBox
        Me.DocumentContainer = New TD.SandDock.DocumentContainer
        Me.dc_Macro = New TD.SandDock.DockControl
        Me.mac_GroupPlay = New System.Windows.Forms.GroupBox
        Me.mac_MacroDelete = New System.Windows.Forms.Button
        Me.mac_MacroListBox = New System.Windows.Forms.ListBox
        Me.mac_PlayMacronameLabel = New MivoTix.Label
        Me.mac_PlayMacroName = New MivoTix.TextBox
        Me.mac_PlayMacro = New System.Windows.Forms.Button
        Me.mak_GroupRecordMacro = New System.Windows.Forms.GroupBox
        Me.mac_Step = New MivoTix.Label
        Me.mac_StepLabel = New MivoTix.Label
        Me.mac_PlayTimeLabel = New MivoTix.Label
        Me.mac_PlayTime = New MivoTix.TextBox
        Me.mac_MacroNameLabel = New MivoTix.Label
        Me.mac_MacroName = New MivoTix.TextBox
        Me.mac_SaveMacro = New System.Windows.Forms.Button
        Me.dc_Script = New TD.SandDock.DockControl
        Me.scr_GroupScript = New System.Windows.Forms.GroupBox
        Me.scr_StopScript = New System.Windows.Forms.Button
        Me.scr_AutostartScipt = New MivoTix.BitButton
        Me.scr_AutostartScriptLabel = New MivoTix.Label
        Me.scr_StartScript = New System.Windows.Forms.Button
        Me.scr_SaveScript = New System.Windows.Forms.Button
        Me.scr_LoadScript = New System.Windows.Forms.Button
        Me.scr_ScriptPath = New MivoTix.TextBox
        Me.scr_ScriptBox = New System.Windows.Forms.RichTextBox
        Me.dc_key = New TD.SandDock.DockControl
        Me.key_AbortScript = New System.Windows.Forms.Button
        Me.key_Button8MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button7MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button6MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button5MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button4MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button3MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button2MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button1MakroSelect = New TD.SandBar.FlatComboBox
        Me.key_Button8SciptLabel = New MivoTix.Label
        Me.key_Button8ScriptEnable = New MivoTix.BitButton
        Me.key_Button8ScriptPath = New MivoTix.TextBox
        Me.key_Button8ScriptSel = New System.Windows.Forms.Button
        Me.key_Button8MakroLabel = New MivoTix.Label
        Me.key_Button8MakroEnable = New MivoTix.BitButton
        Me.key_Button7SciptLabel = New MivoTix.Label
        Me.key_Button7ScriptEnable = New MivoTix.BitButton
        Me.key_Button7ScriptPath = New MivoTix.TextBox
        Me.key_Button7ScriptSel = New System.Windows.Forms.Button
        Me.key_Button7MakroLabel = New MivoTix.Label
        Me.key_Button7MakroEnable = New MivoTix.BitButton
        Me.key_Button6SciptLabel = New MivoTix.Label
        Me.key_Button6ScriptEnable = New MivoTix.BitButton
        Me.key_Button6ScriptPath = New MivoTix.TextBox
        Me.key_Button6ScriptSel = New System.Windows.Forms.Button
        Me.key_Button6MakroLabel = New MivoTix.Label
        Me.key_Button6MakroEnable = New MivoTix.BitButton
        Me.key_Button5SciptLabel = New MivoTix.Label
        Me.key_Button5ScriptEnable = New MivoTix.BitButton
        Me.key_Button5ScriptPath = New MivoTix.TextBox
        Me.key_Button5ScriptSel = New System.Windows.Forms.Button
        Me.key_Button5MakroLabel = New MivoTix.Label
        Me.key_Button5MakroEnable = New MivoTix.BitButton
        Me.key_Button4SciptLabel = New MivoTix.Label
        Me.key_Button4ScriptEnable = New MivoTix.BitButton
        Me.key_Button4ScriptPath = New MivoTix.TextBox
        Me.key_Button4ScriptSel = New System.Windows.Forms.Button
        Me.key_Button4MakroLabel = New MivoTix.Label
        Me.key_Button4MakroEnable = New MivoTix.BitButton
        Me.key_Button3SciptLabel = New MivoTix.Label
        Me.key_Button3ScriptEnable = New MivoTix.BitButton
        Me.key_Button3ScriptPath = New MivoTix.TextBox
        Me.key_Button3ScriptSel = New System.Windows.Forms.Button
        Me.key_Button3MakroLabel = New MivoTix.Label
        Me.key_Button3MakroEnable = New MivoTix.BitButton
        Me.key_Button2SciptLabel = New MivoTix.Label
        Me.key_Button2ScriptEnable = New MivoTix.BitButton
        Me.key_Button2ScriptPath = New MivoTix.TextBox
        Me.key_Button2ScriptSel = New System.Windows.Forms.Button
        Me.key_Button2MakroLabel = New MivoTix.Label
        Me.key_Button2MakroEnable = New MivoTix.BitButton
        Me.key_Button1SciptLabel = New MivoTix.Label
        Me.key_Button1ScriptEnable = New MivoTix.BitButton
        Me.key_Button1ScriptPath = New MivoTix.TextBox
        Me.key_Button1ScriptSel = New System.Windows.Forms.Button
        Me.key_Button1MakroLabel = New MivoTix.Label
        Me.key_Button1MakroEnable = New MivoTix.BitButton
        Me.key_Button8 = New System.Windows.Forms.Button
        Me.key_Button7 = New System.Windows.Forms.Button
        Me.key_Button6 = New System.Windows.Forms.Button
        Me.key_Button5 = New System.Windows.Forms.Button
        Me.key_Button4 = New System.Windows.Forms.Button
        Me.key_Button3 = New System.Windows.Forms.Button
        Me.key_Button2 = New System.Windows.Forms.Button
        Me.key_Button1 = New System.Windows.Forms.Button
        Me.dc_Settings = New TD.SandDock.DockControl
        Me.set_GroupUsb = New System.Windows.Forms.GroupBox
        Me.set_UsbReadSpeedLabel = New MivoTix.Label
        Me.set_UsbReadSpeed = New MivoTix.TextBox
        Me.set_Jumper = New System.Windows.Forms.GroupBox
        Me.set_J5 = New MivoTix.Label
        Me.set_J4 = New MivoTix.Label
        Me.set_J3 = New MivoTix.Label
        Me.set_J2 = New MivoTix.Label
        Me.set_J1 = New MivoTix.Label
        Me.set_J5Text = New MivoTix.Label
        Me.set_J4Text = New MivoTix.Label
        Me.set_J3Text = New MivoTix.Label
        Me.set_J2Text = New MivoTix.Label
        Me.set_J1Text = New MivoTix.Label
        Me.set_GroupAbout = New System.Windows.Forms.GroupBox
        Me.set_Flash = New MivoTix.Label
        Me.set_FlashLabel = New MivoTix.Label
        Me.set_Date = New MivoTix.Label
        Me.set_DateLabel = New MivoTix.Label
        Me.set_Serial = New MivoTix.Label
        Me.set_SerialLabel = New MivoTix.Label
        Me.set_Hardware = New MivoTix.Label
        Me.set_HardwareLabel = New MivoTix.Label
        Me.set_Os = New MivoTix.Label
        Me.set_OsLabel = New MivoTix.Label
        Me.set_Firmware = New MivoTix.Label
        Me.set_FirmwareLabel = New MivoTix.Label
        Me.dc_aquastream = New TD.SandDock.DockControl
        Me.aquastream_As2Group = New System.Windows.Forms.GroupBox
        Me.aquastream_DeaerLabel2 = New System.Windows.Forms.Button
        Me.aquastream_FwLabel2 = New MivoTix.Label
        Me.aquastream_Fw2 = New MivoTix.TextBox
        Me.aquastream_Bar2 = New MivoTix.BarGraph
        Me.aquastrem_Status2 = New MivoTix.TextBox
        Me.aquastream_PowerLabel2 = New MivoTix.Label
        Me.aquastream_Leistung2 = New MivoTix.TextBox
        Me.aquastream_CurrentLabel2 = New MivoTix.Label
        Me.aquastream_Strom2 = New MivoTix.TextBox
        Me.aquastream_VoltageLabel2 = New MivoTix.Label
        Me.aquastream_Spannung2 = New MivoTix.TextBox
        Me.aquastream_StandardfreqLabel2 = New System.Windows.Forms.Button
        Me.aquastream_FreqLabel2 = New MivoTix.Label
        Me.aquastream_Freq2 = New MivoTix.TextBox
        Me.aquastream_As1Group = New System.Windows.Forms.GroupBox
        Me.aquastream_DeaerLabel1 = New System.Windows.Forms.Button
        Me.aquastream_FwLabel1 = New MivoTix.Label
        Me.aquastream_Fw1 = New MivoTix.TextBox
        Me.aquastream_Bar1 = New MivoTix.BarGraph
        Me.aquastrem_Status1 = New MivoTix.TextBox
        Me.aquastream_PowerLabel1 = New MivoTix.Label
        Me.aquastream_Leistung1 = New MivoTix.TextBox
        Me.aquastream_CurrentLabel1 = New MivoTix.Label
        Me.aquastream_Strom1 = New MivoTix.TextBox
        Me.aquastream_VoltageLabel1 = New MivoTix.Label
        Me.aquastream_Spannung1 = New MivoTix.TextBox
        Me.aquastream_StandardfreqLabel1 = New System.Windows.Forms.Button
        Me.aquastream_FreqLabel1 = New MivoTix.Label
        Me.aquastream_Freq1 = New MivoTix.TextBox
        Me.dc_Out.SuspendLayout()
        Me.rel_GroupRelais.SuspendLayout()
        Me.amp_GroupBit.SuspendLayout()
        Me.amp_PwmGroup.SuspendLayout()
        Me.led_GroupBit.SuspendLayout()
        Me.led_PwmGroup.SuspendLayout()
        Me.DocumentContainer.SuspendLayout()
        Me.dc_Macro.SuspendLayout()
        Me.mac_GroupPlay.SuspendLayout()
        Me.mak_GroupRecordMacro.SuspendLayout()
        Me.dc_Script.SuspendLayout()
        Me.scr_GroupScript.SuspendLayout()
        Me.dc_key.SuspendLayout()
        Me.dc_Settings.SuspendLayout()
        Me.set_GroupUsb.SuspendLayout()
        Me.set_Jumper.SuspendLayout()
        Me.set_GroupAbout.SuspendLayout()
        Me.dc_aquastream.SuspendLayout()
        Me.aquastream_As2Group.SuspendLayout()
        Me.aquastream_As1Group.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuBar1
        '
        Me.MenuBar1.AllowMerge = True
        Me.MenuBar1.Guid = New System.Guid("9d04c122-8f3c-4b9f-8de3-1a5b10a740b2")
        Me.MenuBar1.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_multiswitch})
        Me.MenuBar1.Location = New System.Drawing.Point(0, 0)
        Me.MenuBar1.Name = "MenuBar1"
        Me.MenuBar1.OwnerForm = Me
        Me.MenuBar1.Size = New System.Drawing.Size(722, 22)
        Me.MenuBar1.TabIndex = 3
        Me.MenuBar1.Text = "MenuBar1"
        Me.MenuBar1.Visible = False
        '
        'mnu_multiswitch
        '
        Me.mnu_multiswitch.Items.AddRange(New TD.SandBar.ToolbarItemBase() {Me.mnu_MultiswitchSaveData, Me.mnu_flash, Me.mnu_DisplayDefault})
        Me.mnu_multiswitch.MergeAction = TD.SandBar.ItemMergeAction.Insert
        Me.mnu_multiswitch.MergeIndex = 2
        Me.mnu_multiswitch.Text = "&multiswitch"
        '
        'mnu_MultiswitchSaveData
        '
        Me.mnu_MultiswitchSaveData.Icon = CType(resources.GetObject("mnu_MultiswitchSaveData.Icon"), System.Drawing.Icon)
        Me.mnu_MultiswitchSaveData.Text = "&sichere Daten im multiswitch"
        '
        'mnu_flash
        '
        Me.mnu_flash.Icon = CType(resources.GetObject("mnu_flash.Icon"), System.Drawing.Icon)
        Me.mnu_flash.Text = "Firmware flashen"
        '
        'mnu_DisplayDefault
        '
        Me.mnu_DisplayDefault.Icon = CType(resources.GetObject("mnu_DisplayDefault.Icon"), System.Drawing.Icon)
        Me.mnu_DisplayDefault.Text = "Anzeige auf Standart zurücksetzen"
        '
        'dc_Out
        '
        Me.dc_Out.AutoScroll = True
        Me.dc_Out.Controls.Add(Me.rel_GroupRelais)
        Me.dc_Out.Controls.Add(Me.amp_GroupBit)
        Me.dc_Out.Controls.Add(Me.amp_PwmGroup)
        Me.dc_Out.Controls.Add(Me.led_GroupBit)
        Me.dc_Out.Controls.Add(Me.led_PwmGroup)
        Me.dc_Out.Guid = New System.Guid("ba944a29-907d-47cc-85db-58b3a030c90c")
        Me.dc_Out.Location = New System.Drawing.Point(5, 33)
        Me.dc_Out.Name = "dc_Out"
        Me.dc_Out.Size = New System.Drawing.Size(712, 509)
        Me.dc_Out.TabIndex = 8
        Me.dc_Out.Text = "Ausgänge"
        '
        'rel_GroupRelais
        '
        Me.rel_GroupRelais.Controls.Add(Me.rel_OnOff)
        Me.rel_GroupRelais.Controls.Add(Me.rel_OnOffLabel)
        Me.rel_GroupRelais.Location = New System.Drawing.Point(8, 344)
        Me.rel_GroupRelais.Name = "rel_GroupRelais"
        Me.rel_GroupRelais.Size = New System.Drawing.Size(536, 64)
        Me.rel_GroupRelais.TabIndex = 241
        Me.rel_GroupRelais.TabStop = False
        Me.rel_GroupRelais.Text = "Relais"
        '
        'rel_OnOff
        '
        Me.rel_OnOff.BackColor = System.Drawing.Color.White
        Me.rel_OnOff.BackgroundImage = CType(resources.GetObject("rel_OnOff.BackgroundImage"), System.Drawing.Image)
        Me.rel_OnOff.ChangeStatus = True
        Me.rel_OnOff.Checked = False
        Me.rel_OnOff.FalseColor = System.Drawing.Color.White
        Me.rel_OnOff.FalseImage = CType(resources.GetObject("rel_OnOff.FalseImage"), System.Drawing.Image)
        Me.rel_OnOff.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.rel_OnOff.Location = New System.Drawing.Point(16, 32)
        Me.rel_OnOff.Name = "rel_OnOff"
        Me.rel_OnOff.Size = New System.Drawing.Size(16, 16)
        Me.rel_OnOff.TabIndex = 1031
        Me.rel_OnOff.TrueColor = System.Drawing.Color.Lime
        Me.rel_OnOff.TrueImage = CType(resources.GetObject("rel_OnOff.TrueImage"), System.Drawing.Image)
        '
        'rel_OnOffLabel
        '
        Me.rel_OnOffLabel.Location = New System.Drawing.Point(40, 32)
        Me.rel_OnOffLabel.Name = "rel_OnOffLabel"
        Me.rel_OnOffLabel.Size = New System.Drawing.Size(472, 16)
        Me.rel_OnOffLabel.TabIndex = 251
        Me.rel_OnOffLabel.Text = "Relais  einschalten"
        Me.rel_OnOffLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'amp_GroupBit
        '
        Me.amp_GroupBit.Controls.Add(Me.amp_Out8Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out8)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out7)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out6)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out5)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out4)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out3)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out2)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out7Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out6Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out5Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out4Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out3Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out2Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out1Label)
        Me.amp_GroupBit.Controls.Add(Me.amp_Out1)
        Me.amp_GroupBit.Location = New System.Drawing.Point(8, 260)
        Me.amp_GroupBit.Name = "amp_GroupBit"
        Me.amp_GroupBit.Size = New System.Drawing.Size(536, 72)
        Me.amp_GroupBit.TabIndex = 240
        Me.amp_GroupBit.TabStop = False
        Me.amp_GroupBit.Text = "Amp Ausgänge schalten (für die ansteuerung ohne PWM)"
        '
        'amp_Out8Label
        '
        Me.amp_Out8Label.Location = New System.Drawing.Point(464, 24)
        Me.amp_Out8Label.Name = "amp_Out8Label"
        Me.amp_Out8Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out8Label.TabIndex = 260
        Me.amp_Out8Label.Text = "Out 8"
        '
        'amp_Out8
        '
        Me.amp_Out8.BackColor = System.Drawing.Color.White
        Me.amp_Out8.BackgroundImage = CType(resources.GetObject("amp_Out8.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out8.ChangeStatus = True
        Me.amp_Out8.Checked = False
        Me.amp_Out8.FalseColor = System.Drawing.Color.White
        Me.amp_Out8.FalseImage = CType(resources.GetObject("amp_Out8.FalseImage"), System.Drawing.Image)
        Me.amp_Out8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out8.Location = New System.Drawing.Point(464, 40)
        Me.amp_Out8.Name = "amp_Out8"
        Me.amp_Out8.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out8.TabIndex = 1030
        Me.amp_Out8.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out8.TrueImage = CType(resources.GetObject("amp_Out8.TrueImage"), System.Drawing.Image)
        '
        'amp_Out7
        '
        Me.amp_Out7.BackColor = System.Drawing.Color.White
        Me.amp_Out7.BackgroundImage = CType(resources.GetObject("amp_Out7.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out7.ChangeStatus = True
        Me.amp_Out7.Checked = False
        Me.amp_Out7.FalseColor = System.Drawing.Color.White
        Me.amp_Out7.FalseImage = CType(resources.GetObject("amp_Out7.FalseImage"), System.Drawing.Image)
        Me.amp_Out7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out7.Location = New System.Drawing.Point(400, 40)
        Me.amp_Out7.Name = "amp_Out7"
        Me.amp_Out7.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out7.TabIndex = 1029
        Me.amp_Out7.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out7.TrueImage = CType(resources.GetObject("amp_Out7.TrueImage"), System.Drawing.Image)
        '
        'amp_Out6
        '
        Me.amp_Out6.BackColor = System.Drawing.Color.White
        Me.amp_Out6.BackgroundImage = CType(resources.GetObject("amp_Out6.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out6.ChangeStatus = True
        Me.amp_Out6.Checked = False
        Me.amp_Out6.FalseColor = System.Drawing.Color.White
        Me.amp_Out6.FalseImage = CType(resources.GetObject("amp_Out6.FalseImage"), System.Drawing.Image)
        Me.amp_Out6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out6.Location = New System.Drawing.Point(336, 40)
        Me.amp_Out6.Name = "amp_Out6"
        Me.amp_Out6.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out6.TabIndex = 1028
        Me.amp_Out6.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out6.TrueImage = CType(resources.GetObject("amp_Out6.TrueImage"), System.Drawing.Image)
        '
        'amp_Out5
        '
        Me.amp_Out5.BackColor = System.Drawing.Color.White
        Me.amp_Out5.BackgroundImage = CType(resources.GetObject("amp_Out5.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out5.ChangeStatus = True
        Me.amp_Out5.Checked = False
        Me.amp_Out5.FalseColor = System.Drawing.Color.White
        Me.amp_Out5.FalseImage = CType(resources.GetObject("amp_Out5.FalseImage"), System.Drawing.Image)
        Me.amp_Out5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out5.Location = New System.Drawing.Point(272, 40)
        Me.amp_Out5.Name = "amp_Out5"
        Me.amp_Out5.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out5.TabIndex = 1027
        Me.amp_Out5.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out5.TrueImage = CType(resources.GetObject("amp_Out5.TrueImage"), System.Drawing.Image)
        '
        'amp_Out4
        '
        Me.amp_Out4.BackColor = System.Drawing.Color.White
        Me.amp_Out4.BackgroundImage = CType(resources.GetObject("amp_Out4.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out4.ChangeStatus = True
        Me.amp_Out4.Checked = False
        Me.amp_Out4.FalseColor = System.Drawing.Color.White
        Me.amp_Out4.FalseImage = CType(resources.GetObject("amp_Out4.FalseImage"), System.Drawing.Image)
        Me.amp_Out4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out4.Location = New System.Drawing.Point(208, 40)
        Me.amp_Out4.Name = "amp_Out4"
        Me.amp_Out4.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out4.TabIndex = 1026
        Me.amp_Out4.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out4.TrueImage = CType(resources.GetObject("amp_Out4.TrueImage"), System.Drawing.Image)
        '
        'amp_Out3
        '
        Me.amp_Out3.BackColor = System.Drawing.Color.White
        Me.amp_Out3.BackgroundImage = CType(resources.GetObject("amp_Out3.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out3.ChangeStatus = True
        Me.amp_Out3.Checked = False
        Me.amp_Out3.FalseColor = System.Drawing.Color.White
        Me.amp_Out3.FalseImage = CType(resources.GetObject("amp_Out3.FalseImage"), System.Drawing.Image)
        Me.amp_Out3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out3.Location = New System.Drawing.Point(144, 40)
        Me.amp_Out3.Name = "amp_Out3"
        Me.amp_Out3.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out3.TabIndex = 1025
        Me.amp_Out3.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out3.TrueImage = CType(resources.GetObject("amp_Out3.TrueImage"), System.Drawing.Image)
        '
        'amp_Out2
        '
        Me.amp_Out2.BackColor = System.Drawing.Color.White
        Me.amp_Out2.BackgroundImage = CType(resources.GetObject("amp_Out2.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out2.ChangeStatus = True
        Me.amp_Out2.Checked = False
        Me.amp_Out2.FalseColor = System.Drawing.Color.White
        Me.amp_Out2.FalseImage = CType(resources.GetObject("amp_Out2.FalseImage"), System.Drawing.Image)
        Me.amp_Out2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out2.Location = New System.Drawing.Point(80, 40)
        Me.amp_Out2.Name = "amp_Out2"
        Me.amp_Out2.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out2.TabIndex = 1024
        Me.amp_Out2.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out2.TrueImage = CType(resources.GetObject("amp_Out2.TrueImage"), System.Drawing.Image)
        '
        'amp_Out7Label
        '
        Me.amp_Out7Label.Location = New System.Drawing.Point(400, 24)
        Me.amp_Out7Label.Name = "amp_Out7Label"
        Me.amp_Out7Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out7Label.TabIndex = 259
        Me.amp_Out7Label.Text = "Out 7"
        '
        'amp_Out6Label
        '
        Me.amp_Out6Label.Location = New System.Drawing.Point(336, 24)
        Me.amp_Out6Label.Name = "amp_Out6Label"
        Me.amp_Out6Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out6Label.TabIndex = 258
        Me.amp_Out6Label.Text = "Out 6"
        '
        'amp_Out5Label
        '
        Me.amp_Out5Label.Location = New System.Drawing.Point(272, 24)
        Me.amp_Out5Label.Name = "amp_Out5Label"
        Me.amp_Out5Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out5Label.TabIndex = 257
        Me.amp_Out5Label.Text = "Out 5"
        '
        'amp_Out4Label
        '
        Me.amp_Out4Label.Location = New System.Drawing.Point(208, 24)
        Me.amp_Out4Label.Name = "amp_Out4Label"
        Me.amp_Out4Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out4Label.TabIndex = 256
        Me.amp_Out4Label.Text = "Out 4"
        '
        'amp_Out3Label
        '
        Me.amp_Out3Label.Location = New System.Drawing.Point(144, 24)
        Me.amp_Out3Label.Name = "amp_Out3Label"
        Me.amp_Out3Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out3Label.TabIndex = 255
        Me.amp_Out3Label.Text = "Out 3"
        '
        'amp_Out2Label
        '
        Me.amp_Out2Label.Location = New System.Drawing.Point(80, 24)
        Me.amp_Out2Label.Name = "amp_Out2Label"
        Me.amp_Out2Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out2Label.TabIndex = 254
        Me.amp_Out2Label.Text = "Out 2"
        '
        'amp_Out1Label
        '
        Me.amp_Out1Label.Location = New System.Drawing.Point(16, 24)
        Me.amp_Out1Label.Name = "amp_Out1Label"
        Me.amp_Out1Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Out1Label.TabIndex = 253
        Me.amp_Out1Label.Text = "Out 1"
        '
        'amp_Out1
        '
        Me.amp_Out1.BackColor = System.Drawing.Color.White
        Me.amp_Out1.BackgroundImage = CType(resources.GetObject("amp_Out1.BackgroundImage"), System.Drawing.Image)
        Me.amp_Out1.ChangeStatus = True
        Me.amp_Out1.Checked = False
        Me.amp_Out1.FalseColor = System.Drawing.Color.White
        Me.amp_Out1.FalseImage = CType(resources.GetObject("amp_Out1.FalseImage"), System.Drawing.Image)
        Me.amp_Out1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.amp_Out1.Location = New System.Drawing.Point(16, 40)
        Me.amp_Out1.Name = "amp_Out1"
        Me.amp_Out1.Size = New System.Drawing.Size(16, 16)
        Me.amp_Out1.TabIndex = 1023
        Me.amp_Out1.TrueColor = System.Drawing.Color.Lime
        Me.amp_Out1.TrueImage = CType(resources.GetObject("amp_Out1.TrueImage"), System.Drawing.Image)
        '
        'amp_PwmGroup
        '
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm8Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm7Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm6Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm5Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm4Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm3Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm2Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm1Label)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm8)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm7)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm6)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm5)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm4)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm3)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm2)
        Me.amp_PwmGroup.Controls.Add(Me.amp_Pwm1)
        Me.amp_PwmGroup.Location = New System.Drawing.Point(8, 180)
        Me.amp_PwmGroup.Name = "amp_PwmGroup"
        Me.amp_PwmGroup.Size = New System.Drawing.Size(536, 72)
        Me.amp_PwmGroup.TabIndex = 239
        Me.amp_PwmGroup.TabStop = False
        Me.amp_PwmGroup.Text = "Pwm für Amp Ausgänge"
        '
        'amp_Pwm8Label
        '
        Me.amp_Pwm8Label.Location = New System.Drawing.Point(464, 24)
        Me.amp_Pwm8Label.Name = "amp_Pwm8Label"
        Me.amp_Pwm8Label.Size = New System.Drawing.Size(67, 16)
        Me.amp_Pwm8Label.TabIndex = 252
        Me.amp_Pwm8Label.Text = "Out 8"
        '
        'amp_Pwm7Label
        '
        Me.amp_Pwm7Label.Location = New System.Drawing.Point(400, 24)
        Me.amp_Pwm7Label.Name = "amp_Pwm7Label"
        Me.amp_Pwm7Label.Size = New System.Drawing.Size(72, 16)
        Me.amp_Pwm7Label.TabIndex = 251
        Me.amp_Pwm7Label.Text = "Out 7"
        '
        'amp_Pwm6Label
        '
        Me.amp_Pwm6Label.Location = New System.Drawing.Point(336, 24)
        Me.amp_Pwm6Label.Name = "amp_Pwm6Label"
        Me.amp_Pwm6Label.Size = New System.Drawing.Size(72, 16)
        Me.amp_Pwm6Label.TabIndex = 250
        Me.amp_Pwm6Label.Text = "Out 6"
        '
        'amp_Pwm5Label
        '
        Me.amp_Pwm5Label.Location = New System.Drawing.Point(272, 24)
        Me.amp_Pwm5Label.Name = "amp_Pwm5Label"
        Me.amp_Pwm5Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Pwm5Label.TabIndex = 249
        Me.amp_Pwm5Label.Text = "Out 5"
        '
        'amp_Pwm4Label
        '
        Me.amp_Pwm4Label.Location = New System.Drawing.Point(208, 24)
        Me.amp_Pwm4Label.Name = "amp_Pwm4Label"
        Me.amp_Pwm4Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Pwm4Label.TabIndex = 248
        Me.amp_Pwm4Label.Text = "Out 4"
        '
        'amp_Pwm3Label
        '
        Me.amp_Pwm3Label.Location = New System.Drawing.Point(144, 24)
        Me.amp_Pwm3Label.Name = "amp_Pwm3Label"
        Me.amp_Pwm3Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Pwm3Label.TabIndex = 247
        Me.amp_Pwm3Label.Text = "Out 3"
        '
        'amp_Pwm2Label
        '
        Me.amp_Pwm2Label.Location = New System.Drawing.Point(80, 24)
        Me.amp_Pwm2Label.Name = "amp_Pwm2Label"
        Me.amp_Pwm2Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Pwm2Label.TabIndex = 246
        Me.amp_Pwm2Label.Text = "Out 2"
        '
        'amp_Pwm1Label
        '
        Me.amp_Pwm1Label.Location = New System.Drawing.Point(16, 24)
        Me.amp_Pwm1Label.Name = "amp_Pwm1Label"
        Me.amp_Pwm1Label.Size = New System.Drawing.Size(64, 16)
        Me.amp_Pwm1Label.TabIndex = 245
        Me.amp_Pwm1Label.Text = "Out 1"
        '
        'amp_Pwm8
        '
        Me.amp_Pwm8.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm8.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm8.Digits = 0
        Me.amp_Pwm8.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm8.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm8.Location = New System.Drawing.Point(464, 40)
        Me.amp_Pwm8.LockEnable = True
        Me.amp_Pwm8.Max = 26
        Me.amp_Pwm8.MaxLength = 2
        Me.amp_Pwm8.Min = 0
        Me.amp_Pwm8.Name = "amp_Pwm8"
        Me.amp_Pwm8.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm8.SkaleFaktor = 1
        Me.amp_Pwm8.SliderAlpha = 60
        Me.amp_Pwm8.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm8.SliderEnable = True
        Me.amp_Pwm8.TabIndex = 1022
        Me.amp_Pwm8.Text = "0"
        Me.amp_Pwm8.Value = 0
        Me.amp_Pwm8.ValueInt = 0
        '
        'amp_Pwm7
        '
        Me.amp_Pwm7.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm7.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm7.Digits = 0
        Me.amp_Pwm7.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm7.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm7.Location = New System.Drawing.Point(400, 40)
        Me.amp_Pwm7.LockEnable = True
        Me.amp_Pwm7.Max = 26
        Me.amp_Pwm7.MaxLength = 2
        Me.amp_Pwm7.Min = 0
        Me.amp_Pwm7.Name = "amp_Pwm7"
        Me.amp_Pwm7.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm7.SkaleFaktor = 1
        Me.amp_Pwm7.SliderAlpha = 60
        Me.amp_Pwm7.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm7.SliderEnable = True
        Me.amp_Pwm7.TabIndex = 1021
        Me.amp_Pwm7.Text = "0"
        Me.amp_Pwm7.Value = 0
        Me.amp_Pwm7.ValueInt = 0
        '
        'amp_Pwm6
        '
        Me.amp_Pwm6.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm6.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm6.Digits = 0
        Me.amp_Pwm6.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm6.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm6.Location = New System.Drawing.Point(336, 40)
        Me.amp_Pwm6.LockEnable = True
        Me.amp_Pwm6.Max = 26
        Me.amp_Pwm6.MaxLength = 2
        Me.amp_Pwm6.Min = 0
        Me.amp_Pwm6.Name = "amp_Pwm6"
        Me.amp_Pwm6.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm6.SkaleFaktor = 1
        Me.amp_Pwm6.SliderAlpha = 60
        Me.amp_Pwm6.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm6.SliderEnable = True
        Me.amp_Pwm6.TabIndex = 1020
        Me.amp_Pwm6.Text = "0"
        Me.amp_Pwm6.Value = 0
        Me.amp_Pwm6.ValueInt = 0
        '
        'amp_Pwm5
        '
        Me.amp_Pwm5.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm5.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm5.Digits = 0
        Me.amp_Pwm5.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm5.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm5.Location = New System.Drawing.Point(272, 40)
        Me.amp_Pwm5.LockEnable = True
        Me.amp_Pwm5.Max = 26
        Me.amp_Pwm5.MaxLength = 2
        Me.amp_Pwm5.Min = 0
        Me.amp_Pwm5.Name = "amp_Pwm5"
        Me.amp_Pwm5.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm5.SkaleFaktor = 1
        Me.amp_Pwm5.SliderAlpha = 60
        Me.amp_Pwm5.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm5.SliderEnable = True
        Me.amp_Pwm5.TabIndex = 1019
        Me.amp_Pwm5.Text = "0"
        Me.amp_Pwm5.Value = 0
        Me.amp_Pwm5.ValueInt = 0
        '
        'amp_Pwm4
        '
        Me.amp_Pwm4.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm4.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm4.Digits = 0
        Me.amp_Pwm4.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm4.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm4.Location = New System.Drawing.Point(208, 40)
        Me.amp_Pwm4.LockEnable = True
        Me.amp_Pwm4.Max = 26
        Me.amp_Pwm4.MaxLength = 2
        Me.amp_Pwm4.Min = 0
        Me.amp_Pwm4.Name = "amp_Pwm4"
        Me.amp_Pwm4.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm4.SkaleFaktor = 1
        Me.amp_Pwm4.SliderAlpha = 60
        Me.amp_Pwm4.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm4.SliderEnable = True
        Me.amp_Pwm4.TabIndex = 1018
        Me.amp_Pwm4.Text = "0"
        Me.amp_Pwm4.Value = 0
        Me.amp_Pwm4.ValueInt = 0
        '
        'amp_Pwm3
        '
        Me.amp_Pwm3.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm3.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm3.Digits = 0
        Me.amp_Pwm3.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm3.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm3.Location = New System.Drawing.Point(144, 40)
        Me.amp_Pwm3.LockEnable = True
        Me.amp_Pwm3.Max = 26
        Me.amp_Pwm3.MaxLength = 2
        Me.amp_Pwm3.Min = 0
        Me.amp_Pwm3.Name = "amp_Pwm3"
        Me.amp_Pwm3.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm3.SkaleFaktor = 1
        Me.amp_Pwm3.SliderAlpha = 60
        Me.amp_Pwm3.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm3.SliderEnable = True
        Me.amp_Pwm3.TabIndex = 1018
        Me.amp_Pwm3.Text = "0"
        Me.amp_Pwm3.Value = 0
        Me.amp_Pwm3.ValueInt = 0
        '
        'amp_Pwm2
        '
        Me.amp_Pwm2.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm2.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm2.Digits = 0
        Me.amp_Pwm2.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm2.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm2.Location = New System.Drawing.Point(80, 40)
        Me.amp_Pwm2.LockEnable = True
        Me.amp_Pwm2.Max = 26
        Me.amp_Pwm2.MaxLength = 2
        Me.amp_Pwm2.Min = 0
        Me.amp_Pwm2.Name = "amp_Pwm2"
        Me.amp_Pwm2.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm2.SkaleFaktor = 1
        Me.amp_Pwm2.SliderAlpha = 60
        Me.amp_Pwm2.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm2.SliderEnable = True
        Me.amp_Pwm2.TabIndex = 1017
        Me.amp_Pwm2.Text = "0"
        Me.amp_Pwm2.Value = 0
        Me.amp_Pwm2.ValueInt = 0
        '
        'amp_Pwm1
        '
        Me.amp_Pwm1.BackColor = System.Drawing.SystemColors.Control
        Me.amp_Pwm1.BackColor1 = System.Drawing.SystemColors.Control
        Me.amp_Pwm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.amp_Pwm1.Digits = 0
        Me.amp_Pwm1.EditColor = System.Drawing.Color.Wheat
        Me.amp_Pwm1.InputType = MivoTix.NumEditType.Int
        Me.amp_Pwm1.Location = New System.Drawing.Point(16, 40)
        Me.amp_Pwm1.LockEnable = True
        Me.amp_Pwm1.Max = 26
        Me.amp_Pwm1.MaxLength = 2
        Me.amp_Pwm1.Min = 0
        Me.amp_Pwm1.Name = "amp_Pwm1"
        Me.amp_Pwm1.Size = New System.Drawing.Size(56, 20)
        Me.amp_Pwm1.SkaleFaktor = 1
        Me.amp_Pwm1.SliderAlpha = 60
        Me.amp_Pwm1.SliderColor = System.Drawing.Color.Gray
        Me.amp_Pwm1.SliderEnable = True
        Me.amp_Pwm1.TabIndex = 1016
        Me.amp_Pwm1.Text = "0"
        Me.amp_Pwm1.Value = 0
        Me.amp_Pwm1.ValueInt = 0
        '
        'led_GroupBit
        '
        Me.led_GroupBit.Controls.Add(Me.led_Out8)
        Me.led_GroupBit.Controls.Add(Me.led_Out7)
        Me.led_GroupBit.Controls.Add(Me.led_Out6)
        Me.led_GroupBit.Controls.Add(Me.led_Out5)
        Me.led_GroupBit.Controls.Add(Me.led_Out4)
        Me.led_GroupBit.Controls.Add(Me.led_Out3)
        Me.led_GroupBit.Controls.Add(Me.led_Out2)
        Me.led_GroupBit.Controls.Add(Me.led_Out8Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out7Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out6Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out5Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out4Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out3Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out2Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out1Label)
        Me.led_GroupBit.Controls.Add(Me.led_Out1)
        Me.led_GroupBit.Location = New System.Drawing.Point(8, 96)
        Me.led_GroupBit.Name = "led_GroupBit"
        Me.led_GroupBit.Size = New System.Drawing.Size(536, 72)
        Me.led_GroupBit.TabIndex = 238
        Me.led_GroupBit.TabStop = False
        Me.led_GroupBit.Text = "Led Ausgänge schalten (für die ansteuerung ohne PWM)"
        '
        'led_Out8
        '
        Me.led_Out8.BackColor = System.Drawing.Color.White
        Me.led_Out8.BackgroundImage = CType(resources.GetObject("led_Out8.BackgroundImage"), System.Drawing.Image)
        Me.led_Out8.ChangeStatus = True
        Me.led_Out8.Checked = False
        Me.led_Out8.FalseColor = System.Drawing.Color.White
        Me.led_Out8.FalseImage = CType(resources.GetObject("led_Out8.FalseImage"), System.Drawing.Image)
        Me.led_Out8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out8.Location = New System.Drawing.Point(464, 40)
        Me.led_Out8.Name = "led_Out8"
        Me.led_Out8.Size = New System.Drawing.Size(16, 16)
        Me.led_Out8.TabIndex = 1015
        Me.led_Out8.TrueColor = System.Drawing.Color.Lime
        Me.led_Out8.TrueImage = CType(resources.GetObject("led_Out8.TrueImage"), System.Drawing.Image)
        '
        'led_Out7
        '
        Me.led_Out7.BackColor = System.Drawing.Color.White
        Me.led_Out7.BackgroundImage = CType(resources.GetObject("led_Out7.BackgroundImage"), System.Drawing.Image)
        Me.led_Out7.ChangeStatus = True
        Me.led_Out7.Checked = False
        Me.led_Out7.FalseColor = System.Drawing.Color.White
        Me.led_Out7.FalseImage = CType(resources.GetObject("led_Out7.FalseImage"), System.Drawing.Image)
        Me.led_Out7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out7.Location = New System.Drawing.Point(400, 40)
        Me.led_Out7.Name = "led_Out7"
        Me.led_Out7.Size = New System.Drawing.Size(16, 16)
        Me.led_Out7.TabIndex = 1014
        Me.led_Out7.TrueColor = System.Drawing.Color.Lime
        Me.led_Out7.TrueImage = CType(resources.GetObject("led_Out7.TrueImage"), System.Drawing.Image)
        '
        'led_Out6
        '
        Me.led_Out6.BackColor = System.Drawing.Color.White
        Me.led_Out6.BackgroundImage = CType(resources.GetObject("led_Out6.BackgroundImage"), System.Drawing.Image)
        Me.led_Out6.ChangeStatus = True
        Me.led_Out6.Checked = False
        Me.led_Out6.FalseColor = System.Drawing.Color.White
        Me.led_Out6.FalseImage = CType(resources.GetObject("led_Out6.FalseImage"), System.Drawing.Image)
        Me.led_Out6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out6.Location = New System.Drawing.Point(336, 40)
        Me.led_Out6.Name = "led_Out6"
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
    End Sub
End Class
