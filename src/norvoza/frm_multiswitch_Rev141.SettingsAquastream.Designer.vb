Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_multiswitch_Rev141))
        '
        'key_Button1ScriptPath
        '
        Me.key_Button1ScriptPath.Location = New System.Drawing.Point(520, 8)
        Me.key_Button1ScriptPath.LockEnable = True
        Me.key_Button1ScriptPath.Max = 1000
        Me.key_Button1ScriptPath.MaxLength = 255
        Me.key_Button1ScriptPath.Min = 0
        Me.key_Button1ScriptPath.Name = "key_Button1ScriptPath"
        Me.key_Button1ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button1ScriptPath.SkaleFaktor = 1
        Me.key_Button1ScriptPath.SliderAlpha = 70
        Me.key_Button1ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button1ScriptPath.SliderEnable = False
        Me.key_Button1ScriptPath.TabIndex = 2002
        Me.key_Button1ScriptPath.Text = ""
        Me.key_Button1ScriptPath.Value = 100
        Me.key_Button1ScriptPath.ValueInt = 100
        '
        'key_Button1ScriptSel
        '
        Me.key_Button1ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button1ScriptSel.Location = New System.Drawing.Point(408, 8)
        Me.key_Button1ScriptSel.Name = "key_Button1ScriptSel"
        Me.key_Button1ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button1ScriptSel.TabIndex = 2001
        Me.key_Button1ScriptSel.Text = "Script auswählen"
        '
        'key_Button1MakroLabel
        '
        Me.key_Button1MakroLabel.Location = New System.Drawing.Point(168, 32)
        Me.key_Button1MakroLabel.Name = "key_Button1MakroLabel"
        Me.key_Button1MakroLabel.Size = New System.Drawing.Size(216, 16)
        Me.key_Button1MakroLabel.TabIndex = 260
        Me.key_Button1MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button1MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button1MakroEnable
        '
        Me.key_Button1MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button1MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button1MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button1MakroEnable.ChangeStatus = True
        Me.key_Button1MakroEnable.Checked = False
        Me.key_Button1MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button1MakroEnable.FalseImage = CType(resources.GetObject("key_Button1MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button1MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button1MakroEnable.Location = New System.Drawing.Point(152, 32)
        Me.key_Button1MakroEnable.Name = "key_Button1MakroEnable"
        Me.key_Button1MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button1MakroEnable.TabIndex = 2003
        Me.key_Button1MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button1MakroEnable.TrueImage = CType(resources.GetObject("key_Button1MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button8
        '
        Me.key_Button8.BackColor = System.Drawing.Color.Silver
        Me.key_Button8.Enabled = False
        Me.key_Button8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button8.Location = New System.Drawing.Point(8, 440)
        Me.key_Button8.Name = "key_Button8"
        Me.key_Button8.Size = New System.Drawing.Size(128, 32)
        Me.key_Button8.TabIndex = 7
        Me.key_Button8.Text = "Taste 8"
        '
        'key_Button7
        '
        Me.key_Button7.BackColor = System.Drawing.Color.Silver
        Me.key_Button7.Enabled = False
        Me.key_Button7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button7.Location = New System.Drawing.Point(8, 376)
        Me.key_Button7.Name = "key_Button7"
        Me.key_Button7.Size = New System.Drawing.Size(128, 32)
        Me.key_Button7.TabIndex = 6
        Me.key_Button7.Text = "Taste 7"
        '
        'key_Button6
        '
        Me.key_Button6.BackColor = System.Drawing.Color.Silver
        Me.key_Button6.Enabled = False
        Me.key_Button6.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button6.Location = New System.Drawing.Point(8, 312)
        Me.key_Button6.Name = "key_Button6"
        Me.key_Button6.Size = New System.Drawing.Size(128, 32)
        Me.key_Button6.TabIndex = 5
        Me.key_Button6.Text = "Taste 6"
        '
        'key_Button5
        '
        Me.key_Button5.BackColor = System.Drawing.Color.Silver
        Me.key_Button5.Enabled = False
        Me.key_Button5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button5.Location = New System.Drawing.Point(8, 248)
        Me.key_Button5.Name = "key_Button5"
        Me.key_Button5.Size = New System.Drawing.Size(128, 32)
        Me.key_Button5.TabIndex = 4
        Me.key_Button5.Text = "Taste 5"
        '
        'key_Button4
        '
        Me.key_Button4.BackColor = System.Drawing.Color.Silver
        Me.key_Button4.Enabled = False
        Me.key_Button4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button4.Location = New System.Drawing.Point(8, 184)
        Me.key_Button4.Name = "key_Button4"
        Me.key_Button4.Size = New System.Drawing.Size(128, 32)
        Me.key_Button4.TabIndex = 3
        Me.key_Button4.Text = "Taste 4"
        '
        'key_Button3
        '
        Me.key_Button3.BackColor = System.Drawing.Color.Silver
        Me.key_Button3.Enabled = False
        Me.key_Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button3.Location = New System.Drawing.Point(8, 120)
        Me.key_Button3.Name = "key_Button3"
        Me.key_Button3.Size = New System.Drawing.Size(128, 32)
        Me.key_Button3.TabIndex = 2
        Me.key_Button3.Text = "Taste 3"
        '
        'key_Button2
        '
        Me.key_Button2.BackColor = System.Drawing.Color.Silver
        Me.key_Button2.Enabled = False
        Me.key_Button2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button2.Location = New System.Drawing.Point(8, 64)
        Me.key_Button2.Name = "key_Button2"
        Me.key_Button2.Size = New System.Drawing.Size(128, 32)
        Me.key_Button2.TabIndex = 1
        Me.key_Button2.Text = "Taste 2"
        '
        'key_Button1
        '
        Me.key_Button1.BackColor = System.Drawing.Color.Silver
        Me.key_Button1.Enabled = False
        Me.key_Button1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button1.Location = New System.Drawing.Point(8, 8)
        Me.key_Button1.Name = "key_Button1"
        Me.key_Button1.Size = New System.Drawing.Size(128, 32)
        Me.key_Button1.TabIndex = 0
        Me.key_Button1.Text = "Taste 1"
        '
        'dc_Settings
        '
        Me.dc_Settings.Controls.Add(Me.set_GroupUsb)
        Me.dc_Settings.Controls.Add(Me.set_Jumper)
        Me.dc_Settings.Controls.Add(Me.set_GroupAbout)
        Me.dc_Settings.Guid = New System.Guid("36c1948c-9b0c-4d9f-adcf-838843b12c3c")
        Me.dc_Settings.Location = New System.Drawing.Point(5, 33)
        Me.dc_Settings.Name = "dc_Settings"
        Me.dc_Settings.Size = New System.Drawing.Size(712, 509)
        Me.dc_Settings.TabIndex = 12
        Me.dc_Settings.Text = "Einstellungen"
        '
        'set_GroupUsb
        '
        Me.set_GroupUsb.Controls.Add(Me.set_UsbReadSpeedLabel)
        Me.set_GroupUsb.Controls.Add(Me.set_UsbReadSpeed)
        Me.set_GroupUsb.Location = New System.Drawing.Point(16, 8)
        Me.set_GroupUsb.Name = "set_GroupUsb"
        Me.set_GroupUsb.Size = New System.Drawing.Size(424, 64)
        Me.set_GroupUsb.TabIndex = 102
        Me.set_GroupUsb.TabStop = False
        Me.set_GroupUsb.Text = "Usb"
        '
        'set_UsbReadSpeedLabel
        '
        Me.set_UsbReadSpeedLabel.Location = New System.Drawing.Point(16, 24)
        Me.set_UsbReadSpeedLabel.Name = "set_UsbReadSpeedLabel"
        Me.set_UsbReadSpeedLabel.Size = New System.Drawing.Size(176, 20)
        Me.set_UsbReadSpeedLabel.TabIndex = 239
        Me.set_UsbReadSpeedLabel.Text = "Usb lesegeswinsigkeit in Sek."
        Me.set_UsbReadSpeedLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'set_UsbReadSpeed
        '
        Me.set_UsbReadSpeed.BackColor = System.Drawing.SystemColors.Control
        Me.set_UsbReadSpeed.BackColor1 = System.Drawing.SystemColors.Control
        Me.set_UsbReadSpeed.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.set_UsbReadSpeed.Digits = 0
        Me.set_UsbReadSpeed.EditColor = System.Drawing.Color.Wheat
        Me.set_UsbReadSpeed.InputType = MivoTix.NumEditType.Nummeric
        Me.set_UsbReadSpeed.Location = New System.Drawing.Point(208, 24)
        Me.set_UsbReadSpeed.LockEnable = True
        Me.set_UsbReadSpeed.Max = 120
        Me.set_UsbReadSpeed.MaxLength = 3
        Me.set_UsbReadSpeed.Min = 1
        Me.set_UsbReadSpeed.Name = "set_UsbReadSpeed"
        Me.set_UsbReadSpeed.Size = New System.Drawing.Size(56, 20)
        Me.set_UsbReadSpeed.SkaleFaktor = 1
        Me.set_UsbReadSpeed.SliderAlpha = 60
        Me.set_UsbReadSpeed.SliderColor = System.Drawing.Color.Gray
        Me.set_UsbReadSpeed.SliderEnable = True
        Me.set_UsbReadSpeed.TabIndex = 4000
        Me.set_UsbReadSpeed.Text = "1"
        Me.set_UsbReadSpeed.Value = 1
        Me.set_UsbReadSpeed.ValueInt = 1
        '
        'set_Jumper
        '
        Me.set_Jumper.Controls.Add(Me.set_J5)
        Me.set_Jumper.Controls.Add(Me.set_J4)
        Me.set_Jumper.Controls.Add(Me.set_J3)
        Me.set_Jumper.Controls.Add(Me.set_J2)
        Me.set_Jumper.Controls.Add(Me.set_J1)
        Me.set_Jumper.Controls.Add(Me.set_J5Text)
        Me.set_Jumper.Controls.Add(Me.set_J4Text)
        Me.set_Jumper.Controls.Add(Me.set_J3Text)
        Me.set_Jumper.Controls.Add(Me.set_J2Text)
        Me.set_Jumper.Controls.Add(Me.set_J1Text)
        Me.set_Jumper.Location = New System.Drawing.Point(16, 192)
        Me.set_Jumper.Name = "set_Jumper"
        Me.set_Jumper.Size = New System.Drawing.Size(424, 152)
        Me.set_Jumper.TabIndex = 101
        Me.set_Jumper.TabStop = False
        Me.set_Jumper.Text = "Jumpereinstellungen"
        '
        'set_J5
        '
        Me.set_J5.Location = New System.Drawing.Point(16, 120)
        Me.set_J5.Name = "set_J5"
        Me.set_J5.Size = New System.Drawing.Size(32, 16)
        Me.set_J5.TabIndex = 38
        Me.set_J5.Text = "J5"
        '
        'set_J4
        '
        Me.set_J4.Location = New System.Drawing.Point(16, 96)
        Me.set_J4.Name = "set_J4"
        Me.set_J4.Size = New System.Drawing.Size(32, 16)
        Me.set_J4.TabIndex = 37
        Me.set_J4.Text = "J4"
        '
        'set_J3
        '
        Me.set_J3.Location = New System.Drawing.Point(16, 72)
        Me.set_J3.Name = "set_J3"
        Me.set_J3.Size = New System.Drawing.Size(32, 16)
        Me.set_J3.TabIndex = 36
        Me.set_J3.Text = "J3"
        '
        'set_J2
        '
        Me.set_J2.Location = New System.Drawing.Point(16, 48)
        Me.set_J2.Name = "set_J2"
        Me.set_J2.Size = New System.Drawing.Size(32, 16)
        Me.set_J2.TabIndex = 35
        Me.set_J2.Text = "J2"
        '
        'set_J1
        '
        Me.set_J1.Location = New System.Drawing.Point(16, 24)
        Me.set_J1.Name = "set_J1"
        Me.set_J1.Size = New System.Drawing.Size(32, 16)
        Me.set_J1.TabIndex = 34
        Me.set_J1.Text = "J1"
        '
        'set_J5Text
        '
        Me.set_J5Text.Location = New System.Drawing.Point(56, 120)
        Me.set_J5Text.Name = "set_J5Text"
        Me.set_J5Text.Size = New System.Drawing.Size(360, 16)
        Me.set_J5Text.TabIndex = 33
        '
        'set_J4Text
        '
        Me.set_J4Text.Location = New System.Drawing.Point(56, 96)
        Me.set_J4Text.Name = "set_J4Text"
        Me.set_J4Text.Size = New System.Drawing.Size(360, 16)
        Me.set_J4Text.TabIndex = 32
        '
        'set_J3Text
        '
        Me.set_J3Text.Location = New System.Drawing.Point(56, 72)
        Me.set_J3Text.Name = "set_J3Text"
        Me.set_J3Text.Size = New System.Drawing.Size(360, 16)
        Me.set_J3Text.TabIndex = 31
        '
        'set_J2Text
        '
        Me.set_J2Text.Location = New System.Drawing.Point(56, 48)
        Me.set_J2Text.Name = "set_J2Text"
        Me.set_J2Text.Size = New System.Drawing.Size(360, 16)
        Me.set_J2Text.TabIndex = 30
        '
        'set_J1Text
        '
        Me.set_J1Text.Location = New System.Drawing.Point(56, 24)
        Me.set_J1Text.Name = "set_J1Text"
        Me.set_J1Text.Size = New System.Drawing.Size(360, 16)
        Me.set_J1Text.TabIndex = 29
        '
        'set_GroupAbout
        '
        Me.set_GroupAbout.Controls.Add(Me.set_Flash)
        Me.set_GroupAbout.Controls.Add(Me.set_FlashLabel)
        Me.set_GroupAbout.Controls.Add(Me.set_Date)
        Me.set_GroupAbout.Controls.Add(Me.set_DateLabel)
        Me.set_GroupAbout.Controls.Add(Me.set_Serial)
        Me.set_GroupAbout.Controls.Add(Me.set_SerialLabel)
        Me.set_GroupAbout.Controls.Add(Me.set_Hardware)
        Me.set_GroupAbout.Controls.Add(Me.set_HardwareLabel)
        Me.set_GroupAbout.Controls.Add(Me.set_Os)
        Me.set_GroupAbout.Controls.Add(Me.set_OsLabel)
        Me.set_GroupAbout.Controls.Add(Me.set_Firmware)
        Me.set_GroupAbout.Controls.Add(Me.set_FirmwareLabel)
        Me.set_GroupAbout.Location = New System.Drawing.Point(16, 80)
        Me.set_GroupAbout.Name = "set_GroupAbout"
        Me.set_GroupAbout.Size = New System.Drawing.Size(424, 104)
        Me.set_GroupAbout.TabIndex = 100
        Me.set_GroupAbout.TabStop = False
        Me.set_GroupAbout.Text = "multiswitch Informationen"
        '
        'set_Flash
        '
        Me.set_Flash.Location = New System.Drawing.Point(352, 72)
        Me.set_Flash.Name = "set_Flash"
        Me.set_Flash.Size = New System.Drawing.Size(64, 16)
        Me.set_Flash.TabIndex = 29
        Me.set_Flash.Text = "1"
        '
        'set_FlashLabel
        '
        Me.set_FlashLabel.Location = New System.Drawing.Point(240, 72)
        Me.set_FlashLabel.Name = "set_FlashLabel"
        Me.set_FlashLabel.Size = New System.Drawing.Size(112, 16)
        Me.set_FlashLabel.TabIndex = 28
        Me.set_FlashLabel.Text = "Flash Counter"
        '
        'set_Date
        '
        Me.set_Date.Location = New System.Drawing.Point(352, 48)
        Me.set_Date.Name = "set_Date"
        Me.set_Date.Size = New System.Drawing.Size(64, 16)
        Me.set_Date.TabIndex = 27
        Me.set_Date.Text = "12 / 2004"
        '
        'set_DateLabel
        '
        Me.set_DateLabel.Location = New System.Drawing.Point(240, 48)
        Me.set_DateLabel.Name = "set_DateLabel"
        Me.set_DateLabel.Size = New System.Drawing.Size(112, 16)
        Me.set_DateLabel.TabIndex = 26
        Me.set_DateLabel.Text = "Herstellungs Datum"
        '
        'set_Serial
        '
        Me.set_Serial.Location = New System.Drawing.Point(352, 24)
        Me.set_Serial.Name = "set_Serial"
        Me.set_Serial.Size = New System.Drawing.Size(64, 16)
        Me.set_Serial.TabIndex = 25
        Me.set_Serial.Text = "9999"
        '
        'set_SerialLabel
        '
        Me.set_SerialLabel.Location = New System.Drawing.Point(240, 24)
        Me.set_SerialLabel.Name = "set_SerialLabel"
        Me.set_SerialLabel.Size = New System.Drawing.Size(112, 16)
        Me.set_SerialLabel.TabIndex = 24
        Me.set_SerialLabel.Text = "Serien Nummer"
        '
        'set_Hardware
        '
        Me.set_Hardware.Location = New System.Drawing.Point(136, 72)
        Me.set_Hardware.Name = "set_Hardware"
        Me.set_Hardware.Size = New System.Drawing.Size(88, 16)
        Me.set_Hardware.TabIndex = 23
        Me.set_Hardware.Text = "400"
        '
        'set_HardwareLabel
        '
        Me.set_HardwareLabel.Location = New System.Drawing.Point(16, 72)
        Me.set_HardwareLabel.Name = "set_HardwareLabel"
        Me.set_HardwareLabel.Size = New System.Drawing.Size(112, 16)
        Me.set_HardwareLabel.TabIndex = 22
        Me.set_HardwareLabel.Text = "Hardware Version"
        '
        'set_Os
        '
        Me.set_Os.Location = New System.Drawing.Point(136, 48)
        Me.set_Os.Name = "set_Os"
        Me.set_Os.Size = New System.Drawing.Size(88, 16)
        Me.set_Os.TabIndex = 21
        Me.set_Os.Text = "200"
        '
        'set_OsLabel
        '
        Me.set_OsLabel.Location = New System.Drawing.Point(16, 48)
        Me.set_OsLabel.Name = "set_OsLabel"
        Me.set_OsLabel.Size = New System.Drawing.Size(112, 16)
        Me.set_OsLabel.TabIndex = 20
        Me.set_OsLabel.Text = "OS Version"
        '
        'set_Firmware
        '
        Me.set_Firmware.Location = New System.Drawing.Point(136, 24)
        Me.set_Firmware.Name = "set_Firmware"
        Me.set_Firmware.Size = New System.Drawing.Size(88, 16)
        Me.set_Firmware.TabIndex = 19
        Me.set_Firmware.Text = "400"
        '
        'set_FirmwareLabel
        '
        Me.set_FirmwareLabel.Location = New System.Drawing.Point(16, 24)
        Me.set_FirmwareLabel.Name = "set_FirmwareLabel"
        Me.set_FirmwareLabel.Size = New System.Drawing.Size(112, 16)
        Me.set_FirmwareLabel.TabIndex = 18
        Me.set_FirmwareLabel.Text = "Firmware Version"
        '
        'dc_aquastream
        '
        Me.dc_aquastream.Controls.Add(Me.aquastream_As2Group)
        Me.dc_aquastream.Controls.Add(Me.aquastream_As1Group)
        Me.dc_aquastream.Guid = New System.Guid("ae268000-d68b-47e3-a41b-a4490d24c35c")
        Me.dc_aquastream.Location = New System.Drawing.Point(5, 33)
        Me.dc_aquastream.Name = "dc_aquastream"
        Me.dc_aquastream.Size = New System.Drawing.Size(712, 509)
        Me.dc_aquastream.TabIndex = 14
        Me.dc_aquastream.Text = "aquastream"
        '
        'aquastream_As2Group
        '
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_DeaerLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_FwLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_Fw2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_Bar2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastrem_Status2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_PowerLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_Leistung2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_CurrentLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_Strom2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_VoltageLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_Spannung2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_StandardfreqLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_FreqLabel2)
        Me.aquastream_As2Group.Controls.Add(Me.aquastream_Freq2)
        Me.aquastream_As2Group.Enabled = False
        Me.aquastream_As2Group.Location = New System.Drawing.Point(344, 8)
        Me.aquastream_As2Group.Name = "aquastream_As2Group"
        Me.aquastream_As2Group.Size = New System.Drawing.Size(328, 256)
        Me.aquastream_As2Group.TabIndex = 149
        Me.aquastream_As2Group.TabStop = False
        Me.aquastream_As2Group.Text = "aquastream 2"
        '
        'aquastream_DeaerLabel2
        '
        Me.aquastream_DeaerLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.aquastream_DeaerLabel2.Location = New System.Drawing.Point(16, 72)
        Me.aquastream_DeaerLabel2.Name = "aquastream_DeaerLabel2"
        Me.aquastream_DeaerLabel2.Size = New System.Drawing.Size(232, 20)
        Me.aquastream_DeaerLabel2.TabIndex = 4006
        Me.aquastream_DeaerLabel2.Text = "Entlüftungsmode"
        '
        'aquastream_FwLabel2
        '
        Me.aquastream_FwLabel2.Location = New System.Drawing.Point(16, 128)
        Me.aquastream_FwLabel2.Name = "aquastream_FwLabel2"
        Me.aquastream_FwLabel2.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_FwLabel2.TabIndex = 164
        Me.aquastream_FwLabel2.Text = "Firmware Version"
        Me.aquastream_FwLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Fw2
        '
        Me.aquastream_Fw2.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Fw2.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Fw2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Fw2.Digits = 0
        Me.aquastream_Fw2.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Fw2.InputType = MivoTix.NumEditType.alpha
        Me.aquastream_Fw2.Location = New System.Drawing.Point(160, 128)
        Me.aquastream_Fw2.LockEnable = False
        Me.aquastream_Fw2.Max = 1000
        Me.aquastream_Fw2.MaxLength = 100
        Me.aquastream_Fw2.Min = 0
        Me.aquastream_Fw2.Name = "aquastream_Fw2"
        Me.aquastream_Fw2.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Fw2.SkaleFaktor = 1
        Me.aquastream_Fw2.SliderAlpha = 70
        Me.aquastream_Fw2.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Fw2.SliderEnable = False
        Me.aquastream_Fw2.TabIndex = 163
        Me.aquastream_Fw2.Text = ""
        Me.aquastream_Fw2.Value = 100
        Me.aquastream_Fw2.ValueInt = 100
        '
        'aquastream_Bar2
        '
        Me.aquastream_Bar2.BarAlpha = CType(255, Byte)
        Me.aquastream_Bar2.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Horizontal_rechts
        Me.aquastream_Bar2.BarColor = System.Drawing.Color.Blue
        Me.aquastream_Bar2.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.aquastream_Bar2.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.aquastream_Bar2.BorderEnable = True
        Me.aquastream_Bar2.ColorGood = CType(resources.GetObject("aquastream_Bar2.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar2.ColorHigh = CType(resources.GetObject("aquastream_Bar2.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar2.ColorLow = CType(resources.GetObject("aquastream_Bar2.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar2.ColorOver = CType(resources.GetObject("aquastream_Bar2.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar2.LinesColor = System.Drawing.Color.Black
        Me.aquastream_Bar2.LinesEnable = False
        Me.aquastream_Bar2.LinesFrequence = 10
        Me.aquastream_Bar2.Location = New System.Drawing.Point(256, 24)
        Me.aquastream_Bar2.Marker1 = CType(resources.GetObject("aquastream_Bar2.Marker1"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar2.Marker2 = CType(resources.GetObject("aquastream_Bar2.Marker2"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar2.Marker3 = CType(resources.GetObject("aquastream_Bar2.Marker3"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar2.Marker4 = CType(resources.GetObject("aquastream_Bar2.Marker4"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar2.MarkerWidth = 10
        Me.aquastream_Bar2.Maximum = 75
        Me.aquastream_Bar2.Minimum = 40
        Me.aquastream_Bar2.Name = "aquastream_Bar2"
        Me.aquastream_Bar2.Size = New System.Drawing.Size(56, 216)
        Me.aquastream_Bar2.SkaleColor = System.Drawing.Color.DarkGoldenrod
        Me.aquastream_Bar2.SkaleEnable = True
        Me.aquastream_Bar2.SkaleFrequence = 35
        Me.aquastream_Bar2.SkaleWidth = 10
        Me.aquastream_Bar2.SkaleZoomBeginnPos = 12
        Me.aquastream_Bar2.SkaleZoomBeginnValue = 200
        Me.aquastream_Bar2.SkaleZoomEnable = False
        Me.aquastream_Bar2.SkaleZoomEndPos = 70
        Me.aquastream_Bar2.SkaleZoomEndValue = 550
        Me.aquastream_Bar2.Step = 10
        Me.aquastream_Bar2.Style = MivoTix.BarGraph.Styles.Linear
        Me.aquastream_Bar2.TabIndex = 161
        Me.aquastream_Bar2.TextEnable = True
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource1"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource2"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource3"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource4"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource5"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource6"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextListe.Add(CType(resources.GetObject("resource7"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar2.TextWidth = 45
        Me.aquastream_Bar2.Value = 47
        '
        'aquastrem_Status2
        '
        Me.aquastrem_Status2.BackColor = System.Drawing.SystemColors.Control
        Me.aquastrem_Status2.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastrem_Status2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastrem_Status2.Digits = 0
        Me.aquastrem_Status2.EditColor = System.Drawing.Color.Wheat
        Me.aquastrem_Status2.InputType = MivoTix.NumEditType.alpha
        Me.aquastrem_Status2.Location = New System.Drawing.Point(16, 224)
        Me.aquastrem_Status2.LockEnable = False
        Me.aquastrem_Status2.Max = 1000
        Me.aquastrem_Status2.MaxLength = 100
        Me.aquastrem_Status2.Min = 0
        Me.aquastrem_Status2.Name = "aquastrem_Status2"
        Me.aquastrem_Status2.Size = New System.Drawing.Size(232, 20)
        Me.aquastrem_Status2.SkaleFaktor = 1
        Me.aquastrem_Status2.SliderAlpha = 70
        Me.aquastrem_Status2.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastrem_Status2.SliderEnable = False
        Me.aquastrem_Status2.TabIndex = 160
        Me.aquastrem_Status2.Text = ""
        Me.aquastrem_Status2.Value = 100
        Me.aquastrem_Status2.ValueInt = 100
        '
        'aquastream_PowerLabel2
        '
        Me.aquastream_PowerLabel2.Location = New System.Drawing.Point(16, 200)
        Me.aquastream_PowerLabel2.Name = "aquastream_PowerLabel2"
        Me.aquastream_PowerLabel2.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_PowerLabel2.TabIndex = 157
        Me.aquastream_PowerLabel2.Text = "Leistung"
        Me.aquastream_PowerLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Leistung2
        '
        Me.aquastream_Leistung2.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Leistung2.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Leistung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Leistung2.Digits = 0
        Me.aquastream_Leistung2.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Leistung2.InputType = MivoTix.NumEditType.alpha
        Me.aquastream_Leistung2.Location = New System.Drawing.Point(160, 200)
        Me.aquastream_Leistung2.LockEnable = False
        Me.aquastream_Leistung2.Max = 1000
        Me.aquastream_Leistung2.MaxLength = 100
        Me.aquastream_Leistung2.Min = 0
        Me.aquastream_Leistung2.Name = "aquastream_Leistung2"
        Me.aquastream_Leistung2.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Leistung2.SkaleFaktor = 1
        Me.aquastream_Leistung2.SliderAlpha = 70
        Me.aquastream_Leistung2.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Leistung2.SliderEnable = False
        Me.aquastream_Leistung2.TabIndex = 156
        Me.aquastream_Leistung2.Text = ""
        Me.aquastream_Leistung2.Value = 100
        Me.aquastream_Leistung2.ValueInt = 100
        '
        'aquastream_CurrentLabel2
        '
        Me.aquastream_CurrentLabel2.Location = New System.Drawing.Point(16, 176)
        Me.aquastream_CurrentLabel2.Name = "aquastream_CurrentLabel2"
        Me.aquastream_CurrentLabel2.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_CurrentLabel2.TabIndex = 155
        Me.aquastream_CurrentLabel2.Text = "Stromaufnahme"
        Me.aquastream_CurrentLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Strom2
        '
        Me.aquastream_Strom2.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Strom2.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Strom2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Strom2.Digits = 0
        Me.aquastream_Strom2.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Strom2.InputType = MivoTix.NumEditType.alpha
        Me.aquastream_Strom2.Location = New System.Drawing.Point(160, 176)
        Me.aquastream_Strom2.LockEnable = False
        Me.aquastream_Strom2.Max = 1000
        Me.aquastream_Strom2.MaxLength = 100
        Me.aquastream_Strom2.Min = 0
        Me.aquastream_Strom2.Name = "aquastream_Strom2"
        Me.aquastream_Strom2.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Strom2.SkaleFaktor = 1
        Me.aquastream_Strom2.SliderAlpha = 70
        Me.aquastream_Strom2.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Strom2.SliderEnable = False
        Me.aquastream_Strom2.TabIndex = 154
        Me.aquastream_Strom2.Text = ""
        Me.aquastream_Strom2.Value = 100
        Me.aquastream_Strom2.ValueInt = 100
        '
        'aquastream_VoltageLabel2
        '
        Me.aquastream_VoltageLabel2.Location = New System.Drawing.Point(16, 152)
        Me.aquastream_VoltageLabel2.Name = "aquastream_VoltageLabel2"
        Me.aquastream_VoltageLabel2.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_VoltageLabel2.TabIndex = 153
        Me.aquastream_VoltageLabel2.Text = "Spannung"
        Me.aquastream_VoltageLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Spannung2
        '
        Me.aquastream_Spannung2.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Spannung2.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Spannung2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Spannung2.Digits = 0
        Me.aquastream_Spannung2.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Spannung2.InputType = MivoTix.NumEditType.alpha
        Me.aquastream_Spannung2.Location = New System.Drawing.Point(160, 152)
        Me.aquastream_Spannung2.LockEnable = False
        Me.aquastream_Spannung2.Max = 1000
        Me.aquastream_Spannung2.MaxLength = 100
        Me.aquastream_Spannung2.Min = 0
        Me.aquastream_Spannung2.Name = "aquastream_Spannung2"
        Me.aquastream_Spannung2.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Spannung2.SkaleFaktor = 1
        Me.aquastream_Spannung2.SliderAlpha = 70
        Me.aquastream_Spannung2.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Spannung2.SliderEnable = False
        Me.aquastream_Spannung2.TabIndex = 152
        Me.aquastream_Spannung2.Text = ""
        Me.aquastream_Spannung2.Value = 100
        Me.aquastream_Spannung2.ValueInt = 100
        '
        'aquastream_StandardfreqLabel2
        '
        Me.aquastream_StandardfreqLabel2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.aquastream_StandardfreqLabel2.Location = New System.Drawing.Point(16, 48)
        Me.aquastream_StandardfreqLabel2.Name = "aquastream_StandardfreqLabel2"
        Me.aquastream_StandardfreqLabel2.Size = New System.Drawing.Size(232, 20)
        Me.aquastream_StandardfreqLabel2.TabIndex = 4004
        Me.aquastream_StandardfreqLabel2.Text = "Setzen"
        '
        'aquastream_FreqLabel2
        '
        Me.aquastream_FreqLabel2.Location = New System.Drawing.Point(16, 24)
        Me.aquastream_FreqLabel2.Name = "aquastream_FreqLabel2"
        Me.aquastream_FreqLabel2.Size = New System.Drawing.Size(144, 20)
        Me.aquastream_FreqLabel2.TabIndex = 147
        Me.aquastream_FreqLabel2.Text = "Frequenz"
        Me.aquastream_FreqLabel2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Freq2
        '
        Me.aquastream_Freq2.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Freq2.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Freq2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Freq2.Digits = 0
        Me.aquastream_Freq2.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Freq2.InputType = MivoTix.NumEditType.Nummeric
        Me.aquastream_Freq2.Location = New System.Drawing.Point(160, 24)
        Me.aquastream_Freq2.LockEnable = True
        Me.aquastream_Freq2.Max = 74
        Me.aquastream_Freq2.MaxLength = 2
        Me.aquastream_Freq2.Min = 42
        Me.aquastream_Freq2.Name = "aquastream_Freq2"
        Me.aquastream_Freq2.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Freq2.SkaleFaktor = 1
        Me.aquastream_Freq2.SliderAlpha = 60
        Me.aquastream_Freq2.SliderColor = System.Drawing.Color.Gray
        Me.aquastream_Freq2.SliderEnable = True
        Me.aquastream_Freq2.TabIndex = 4003
        Me.aquastream_Freq2.Text = "47"
        Me.aquastream_Freq2.Value = 47
        Me.aquastream_Freq2.ValueInt = 47
        '
        'aquastream_As1Group
        '
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_DeaerLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_FwLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_Fw1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_Bar1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastrem_Status1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_PowerLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_Leistung1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_CurrentLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_Strom1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_VoltageLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_Spannung1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_StandardfreqLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_FreqLabel1)
        Me.aquastream_As1Group.Controls.Add(Me.aquastream_Freq1)
        Me.aquastream_As1Group.Location = New System.Drawing.Point(8, 8)
        Me.aquastream_As1Group.Name = "aquastream_As1Group"
        Me.aquastream_As1Group.Size = New System.Drawing.Size(328, 256)
        Me.aquastream_As1Group.TabIndex = 148
        Me.aquastream_As1Group.TabStop = False
        Me.aquastream_As1Group.Text = "aquastream 1"
        '
        'aquastream_DeaerLabel1
        '
        Me.aquastream_DeaerLabel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.aquastream_DeaerLabel1.Location = New System.Drawing.Point(16, 72)
        Me.aquastream_DeaerLabel1.Name = "aquastream_DeaerLabel1"
        Me.aquastream_DeaerLabel1.Size = New System.Drawing.Size(232, 20)
        Me.aquastream_DeaerLabel1.TabIndex = 4003
        Me.aquastream_DeaerLabel1.Text = "Entlüftungsmode"
        '
        'aquastream_FwLabel1
        '
        Me.aquastream_FwLabel1.Location = New System.Drawing.Point(16, 128)
        Me.aquastream_FwLabel1.Name = "aquastream_FwLabel1"
        Me.aquastream_FwLabel1.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_FwLabel1.TabIndex = 164
        Me.aquastream_FwLabel1.Text = "Firmware Version"
        Me.aquastream_FwLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Fw1
        '
        Me.aquastream_Fw1.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Fw1.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Fw1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Fw1.Digits = 0
        Me.aquastream_Fw1.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Fw1.InputType = MivoTix.NumEditType.alpha
        Me.aquastream_Fw1.Location = New System.Drawing.Point(160, 128)
        Me.aquastream_Fw1.LockEnable = False
        Me.aquastream_Fw1.Max = 1000
        Me.aquastream_Fw1.MaxLength = 100
        Me.aquastream_Fw1.Min = 0
        Me.aquastream_Fw1.Name = "aquastream_Fw1"
        Me.aquastream_Fw1.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Fw1.SkaleFaktor = 1
        Me.aquastream_Fw1.SliderAlpha = 70
        Me.aquastream_Fw1.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Fw1.SliderEnable = False
        Me.aquastream_Fw1.TabIndex = 163
        Me.aquastream_Fw1.Text = ""
        Me.aquastream_Fw1.Value = 100
        Me.aquastream_Fw1.ValueInt = 100
        '
        'aquastream_Bar1
        '
        Me.aquastream_Bar1.BarAlpha = CType(255, Byte)
        Me.aquastream_Bar1.BarAusrichtung = MivoTix.BarGraph.Ausrichtung.Horizontal_rechts
        Me.aquastream_Bar1.BarColor = System.Drawing.Color.Blue
        Me.aquastream_Bar1.BarInnerColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(220, Byte), Integer))
        Me.aquastream_Bar1.BorderColor = System.Drawing.Color.DarkGoldenrod
        Me.aquastream_Bar1.BorderEnable = True
        Me.aquastream_Bar1.ColorGood = CType(resources.GetObject("aquastream_Bar1.ColorGood"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar1.ColorHigh = CType(resources.GetObject("aquastream_Bar1.ColorHigh"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar1.ColorLow = CType(resources.GetObject("aquastream_Bar1.ColorLow"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar1.ColorOver = CType(resources.GetObject("aquastream_Bar1.ColorOver"), MivoTix.BarGraph.Farbverlauf)
        Me.aquastream_Bar1.LinesColor = System.Drawing.Color.Black
        Me.aquastream_Bar1.LinesEnable = False
        Me.aquastream_Bar1.LinesFrequence = 10
        Me.aquastream_Bar1.Location = New System.Drawing.Point(256, 24)
        Me.aquastream_Bar1.Marker1 = CType(resources.GetObject("aquastream_Bar1.Marker1"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar1.Marker2 = CType(resources.GetObject("aquastream_Bar1.Marker2"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar1.Marker3 = CType(resources.GetObject("aquastream_Bar1.Marker3"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar1.Marker4 = CType(resources.GetObject("aquastream_Bar1.Marker4"), MivoTix.BarGraph.Marker)
        Me.aquastream_Bar1.MarkerWidth = 10
        Me.aquastream_Bar1.Maximum = 75
        Me.aquastream_Bar1.Minimum = 40
        Me.aquastream_Bar1.Name = "aquastream_Bar1"
        Me.aquastream_Bar1.Size = New System.Drawing.Size(56, 216)
        Me.aquastream_Bar1.SkaleColor = System.Drawing.Color.DarkGoldenrod
        Me.aquastream_Bar1.SkaleEnable = True
        Me.aquastream_Bar1.SkaleFrequence = 35
    End Sub

End Class
