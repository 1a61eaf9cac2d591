Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_multiswitch_Rev141))
        'led_Out6
        '
        Me.led_Out6.Size = New System.Drawing.Size(16, 16)
        Me.led_Out6.TabIndex = 1013
        Me.led_Out6.TrueColor = System.Drawing.Color.Lime
        Me.led_Out6.TrueImage = CType(resources.GetObject("led_Out6.TrueImage"), System.Drawing.Image)
        '
        'led_Out5
        '
        Me.led_Out5.BackColor = System.Drawing.Color.White
        Me.led_Out5.BackgroundImage = CType(resources.GetObject("led_Out5.BackgroundImage"), System.Drawing.Image)
        Me.led_Out5.ChangeStatus = True
        Me.led_Out5.Checked = False
        Me.led_Out5.FalseColor = System.Drawing.Color.White
        Me.led_Out5.FalseImage = CType(resources.GetObject("led_Out5.FalseImage"), System.Drawing.Image)
        Me.led_Out5.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out5.Location = New System.Drawing.Point(272, 40)
        Me.led_Out5.Name = "led_Out5"
        Me.led_Out5.Size = New System.Drawing.Size(16, 16)
        Me.led_Out5.TabIndex = 1012
        Me.led_Out5.TrueColor = System.Drawing.Color.Lime
        Me.led_Out5.TrueImage = CType(resources.GetObject("led_Out5.TrueImage"), System.Drawing.Image)
        '
        'led_Out4
        '
        Me.led_Out4.BackColor = System.Drawing.Color.White
        Me.led_Out4.BackgroundImage = CType(resources.GetObject("led_Out4.BackgroundImage"), System.Drawing.Image)
        Me.led_Out4.ChangeStatus = True
        Me.led_Out4.Checked = False
        Me.led_Out4.FalseColor = System.Drawing.Color.White
        Me.led_Out4.FalseImage = CType(resources.GetObject("led_Out4.FalseImage"), System.Drawing.Image)
        Me.led_Out4.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out4.Location = New System.Drawing.Point(208, 40)
        Me.led_Out4.Name = "led_Out4"
        Me.led_Out4.Size = New System.Drawing.Size(16, 16)
        Me.led_Out4.TabIndex = 1011
        Me.led_Out4.TrueColor = System.Drawing.Color.Lime
        Me.led_Out4.TrueImage = CType(resources.GetObject("led_Out4.TrueImage"), System.Drawing.Image)
        '
        'led_Out3
        '
        Me.led_Out3.BackColor = System.Drawing.Color.White
        Me.led_Out3.BackgroundImage = CType(resources.GetObject("led_Out3.BackgroundImage"), System.Drawing.Image)
        Me.led_Out3.ChangeStatus = True
        Me.led_Out3.Checked = False
        Me.led_Out3.FalseColor = System.Drawing.Color.White
        Me.led_Out3.FalseImage = CType(resources.GetObject("led_Out3.FalseImage"), System.Drawing.Image)
        Me.led_Out3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out3.Location = New System.Drawing.Point(144, 40)
        Me.led_Out3.Name = "led_Out3"
        Me.led_Out3.Size = New System.Drawing.Size(16, 16)
        Me.led_Out3.TabIndex = 1010
        Me.led_Out3.TrueColor = System.Drawing.Color.Lime
        Me.led_Out3.TrueImage = CType(resources.GetObject("led_Out3.TrueImage"), System.Drawing.Image)
        '
        'led_Out2
        '
        Me.led_Out2.BackColor = System.Drawing.Color.White
        Me.led_Out2.BackgroundImage = CType(resources.GetObject("led_Out2.BackgroundImage"), System.Drawing.Image)
        Me.led_Out2.ChangeStatus = True
        Me.led_Out2.Checked = False
        Me.led_Out2.FalseColor = System.Drawing.Color.White
        Me.led_Out2.FalseImage = CType(resources.GetObject("led_Out2.FalseImage"), System.Drawing.Image)
        Me.led_Out2.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out2.Location = New System.Drawing.Point(80, 40)
        Me.led_Out2.Name = "led_Out2"
        Me.led_Out2.Size = New System.Drawing.Size(16, 16)
        Me.led_Out2.TabIndex = 1009
        Me.led_Out2.TrueColor = System.Drawing.Color.Lime
        Me.led_Out2.TrueImage = CType(resources.GetObject("led_Out2.TrueImage"), System.Drawing.Image)
        '
        'led_Out8Label
        '
        Me.led_Out8Label.Location = New System.Drawing.Point(464, 24)
        Me.led_Out8Label.Name = "led_Out8Label"
        Me.led_Out8Label.Size = New System.Drawing.Size(64, 16)
        Me.led_Out8Label.TabIndex = 260
        Me.led_Out8Label.Text = "Led 8"
        '
        'led_Out7Label
        '
        Me.led_Out7Label.Location = New System.Drawing.Point(400, 24)
        Me.led_Out7Label.Name = "led_Out7Label"
        Me.led_Out7Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out7Label.TabIndex = 259
        Me.led_Out7Label.Text = "Led 7"
        '
        'led_Out6Label
        '
        Me.led_Out6Label.Location = New System.Drawing.Point(336, 24)
        Me.led_Out6Label.Name = "led_Out6Label"
        Me.led_Out6Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out6Label.TabIndex = 258
        Me.led_Out6Label.Text = "Led 6"
        '
        'led_Out5Label
        '
        Me.led_Out5Label.Location = New System.Drawing.Point(272, 24)
        Me.led_Out5Label.Name = "led_Out5Label"
        Me.led_Out5Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out5Label.TabIndex = 257
        Me.led_Out5Label.Text = "Led 5"
        '
        'led_Out4Label
        '
        Me.led_Out4Label.Location = New System.Drawing.Point(208, 24)
        Me.led_Out4Label.Name = "led_Out4Label"
        Me.led_Out4Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out4Label.TabIndex = 256
        Me.led_Out4Label.Text = "Led 4"
        '
        'led_Out3Label
        '
        Me.led_Out3Label.Location = New System.Drawing.Point(144, 24)
        Me.led_Out3Label.Name = "led_Out3Label"
        Me.led_Out3Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out3Label.TabIndex = 255
        Me.led_Out3Label.Text = "Led 3"
        '
        'led_Out2Label
        '
        Me.led_Out2Label.Location = New System.Drawing.Point(80, 24)
        Me.led_Out2Label.Name = "led_Out2Label"
        Me.led_Out2Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out2Label.TabIndex = 254
        Me.led_Out2Label.Text = "Led 2"
        '
        'led_Out1Label
        '
        Me.led_Out1Label.Location = New System.Drawing.Point(16, 24)
        Me.led_Out1Label.Name = "led_Out1Label"
        Me.led_Out1Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Out1Label.TabIndex = 253
        Me.led_Out1Label.Text = "Led 1"
        '
        'led_Out1
        '
        Me.led_Out1.BackColor = System.Drawing.Color.White
        Me.led_Out1.BackgroundImage = CType(resources.GetObject("led_Out1.BackgroundImage"), System.Drawing.Image)
        Me.led_Out1.ChangeStatus = True
        Me.led_Out1.Checked = False
        Me.led_Out1.FalseColor = System.Drawing.Color.White
        Me.led_Out1.FalseImage = CType(resources.GetObject("led_Out1.FalseImage"), System.Drawing.Image)
        Me.led_Out1.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.led_Out1.Location = New System.Drawing.Point(16, 40)
        Me.led_Out1.Name = "led_Out1"
        Me.led_Out1.Size = New System.Drawing.Size(16, 16)
        Me.led_Out1.TabIndex = 1008
        Me.led_Out1.TrueColor = System.Drawing.Color.Lime
        Me.led_Out1.TrueImage = CType(resources.GetObject("led_Out1.TrueImage"), System.Drawing.Image)
        '
        'led_PwmGroup
        '
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm8Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm7Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm6Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm5Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm4Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm3Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm2Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm1Label)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm8)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm7)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm6)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm5)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm4)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm3)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm2)
        Me.led_PwmGroup.Controls.Add(Me.led_Pwm1)
        Me.led_PwmGroup.Location = New System.Drawing.Point(8, 16)
        Me.led_PwmGroup.Name = "led_PwmGroup"
        Me.led_PwmGroup.Size = New System.Drawing.Size(536, 72)
        Me.led_PwmGroup.TabIndex = 237
        Me.led_PwmGroup.TabStop = False
        Me.led_PwmGroup.Text = "Pwm für Led Ausgänge"
        '
        'led_Pwm8Label
        '
        Me.led_Pwm8Label.Location = New System.Drawing.Point(464, 24)
        Me.led_Pwm8Label.Name = "led_Pwm8Label"
        Me.led_Pwm8Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm8Label.TabIndex = 252
        Me.led_Pwm8Label.Text = "Led 8"
        '
        'led_Pwm7Label
        '
        Me.led_Pwm7Label.Location = New System.Drawing.Point(400, 24)
        Me.led_Pwm7Label.Name = "led_Pwm7Label"
        Me.led_Pwm7Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm7Label.TabIndex = 251
        Me.led_Pwm7Label.Text = "Led 7"
        '
        'led_Pwm6Label
        '
        Me.led_Pwm6Label.Location = New System.Drawing.Point(336, 24)
        Me.led_Pwm6Label.Name = "led_Pwm6Label"
        Me.led_Pwm6Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm6Label.TabIndex = 250
        Me.led_Pwm6Label.Text = "Led 6"
        '
        'led_Pwm5Label
        '
        Me.led_Pwm5Label.Location = New System.Drawing.Point(272, 24)
        Me.led_Pwm5Label.Name = "led_Pwm5Label"
        Me.led_Pwm5Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm5Label.TabIndex = 249
        Me.led_Pwm5Label.Text = "Led 5"
        '
        'led_Pwm4Label
        '
        Me.led_Pwm4Label.Location = New System.Drawing.Point(208, 24)
        Me.led_Pwm4Label.Name = "led_Pwm4Label"
        Me.led_Pwm4Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm4Label.TabIndex = 248
        Me.led_Pwm4Label.Text = "Led 4"
        '
        'led_Pwm3Label
        '
        Me.led_Pwm3Label.Location = New System.Drawing.Point(144, 24)
        Me.led_Pwm3Label.Name = "led_Pwm3Label"
        Me.led_Pwm3Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm3Label.TabIndex = 247
        Me.led_Pwm3Label.Text = "Led 3"
        '
        'led_Pwm2Label
        '
        Me.led_Pwm2Label.Location = New System.Drawing.Point(80, 24)
        Me.led_Pwm2Label.Name = "led_Pwm2Label"
        Me.led_Pwm2Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm2Label.TabIndex = 246
        Me.led_Pwm2Label.Text = "Led 2"
        '
        'led_Pwm1Label
        '
        Me.led_Pwm1Label.Location = New System.Drawing.Point(16, 24)
        Me.led_Pwm1Label.Name = "led_Pwm1Label"
        Me.led_Pwm1Label.Size = New System.Drawing.Size(56, 16)
        Me.led_Pwm1Label.TabIndex = 245
        Me.led_Pwm1Label.Text = "Led 1"
        '
        'led_Pwm8
        '
        Me.led_Pwm8.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm8.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm8.Digits = 0
        Me.led_Pwm8.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm8.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm8.Location = New System.Drawing.Point(464, 40)
        Me.led_Pwm8.LockEnable = True
        Me.led_Pwm8.Max = 26
        Me.led_Pwm8.MaxLength = 2
        Me.led_Pwm8.Min = 0
        Me.led_Pwm8.Name = "led_Pwm8"
        Me.led_Pwm8.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm8.SkaleFaktor = 1
        Me.led_Pwm8.SliderAlpha = CType(60, Short)
        Me.led_Pwm8.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm8.SliderEnable = True
        Me.led_Pwm8.TabIndex = 1007
        Me.led_Pwm8.Text = "0"
        Me.led_Pwm8.Value = 0
        Me.led_Pwm8.ValueInt = 0
        '
        'led_Pwm7
        '
        Me.led_Pwm7.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm7.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm7.Digits = 0
        Me.led_Pwm7.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm7.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm7.Location = New System.Drawing.Point(400, 40)
        Me.led_Pwm7.LockEnable = True
        Me.led_Pwm7.Max = 26
        Me.led_Pwm7.MaxLength = 2
        Me.led_Pwm7.Min = 0
        Me.led_Pwm7.Name = "led_Pwm7"
        Me.led_Pwm7.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm7.SkaleFaktor = 1
        Me.led_Pwm7.SliderAlpha = CType(60, Short)
        Me.led_Pwm7.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm7.SliderEnable = True
        Me.led_Pwm7.TabIndex = 1006
        Me.led_Pwm7.Text = "0"
        Me.led_Pwm7.Value = 0
        Me.led_Pwm7.ValueInt = 0
        '
        'led_Pwm6
        '
        Me.led_Pwm6.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm6.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm6.Digits = 0
        Me.led_Pwm6.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm6.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm6.Location = New System.Drawing.Point(336, 40)
        Me.led_Pwm6.LockEnable = True
        Me.led_Pwm6.Max = 26
        Me.led_Pwm6.MaxLength = 2
        Me.led_Pwm6.Min = 0
        Me.led_Pwm6.Name = "led_Pwm6"
        Me.led_Pwm6.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm6.SkaleFaktor = 1
        Me.led_Pwm6.SliderAlpha = CType(60, Short)
        Me.led_Pwm6.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm6.SliderEnable = True
        Me.led_Pwm6.TabIndex = 1005
        Me.led_Pwm6.Text = "0"
        Me.led_Pwm6.Value = 0
        Me.led_Pwm6.ValueInt = 0
        '
        'led_Pwm5
        '
        Me.led_Pwm5.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm5.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm5.Digits = 0
        Me.led_Pwm5.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm5.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm5.Location = New System.Drawing.Point(272, 40)
        Me.led_Pwm5.LockEnable = True
        Me.led_Pwm5.Max = 26
        Me.led_Pwm5.MaxLength = 2
        Me.led_Pwm5.Min = 0
        Me.led_Pwm5.Name = "led_Pwm5"
        Me.led_Pwm5.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm5.SkaleFaktor = 1
        Me.led_Pwm5.SliderAlpha = CType(60, Short)
        Me.led_Pwm5.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm5.SliderEnable = True
        Me.led_Pwm5.TabIndex = 1004
        Me.led_Pwm5.Text = "0"
        Me.led_Pwm5.Value = 0
        Me.led_Pwm5.ValueInt = 0
        '
        'led_Pwm4
        '
        Me.led_Pwm4.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm4.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm4.Digits = 0
        Me.led_Pwm4.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm4.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm4.Location = New System.Drawing.Point(208, 40)
        Me.led_Pwm4.LockEnable = True
        Me.led_Pwm4.Max = 26
        Me.led_Pwm4.MaxLength = 2
        Me.led_Pwm4.Min = 0
        Me.led_Pwm4.Name = "led_Pwm4"
        Me.led_Pwm4.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm4.SkaleFaktor = 1
        Me.led_Pwm4.SliderAlpha = CType(60, Short)
        Me.led_Pwm4.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm4.SliderEnable = True
        Me.led_Pwm4.TabIndex = 1003
        Me.led_Pwm4.Text = "0"
        Me.led_Pwm4.Value = 0
        Me.led_Pwm4.ValueInt = 0
        '
        'led_Pwm3
        '
        Me.led_Pwm3.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm3.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm3.Digits = 0
        Me.led_Pwm3.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm3.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm3.Location = New System.Drawing.Point(144, 40)
        Me.led_Pwm3.LockEnable = True
        Me.led_Pwm3.Max = 26
        Me.led_Pwm3.MaxLength = 2
        Me.led_Pwm3.Min = 0
        Me.led_Pwm3.Name = "led_Pwm3"
        Me.led_Pwm3.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm3.SkaleFaktor = 1
        Me.led_Pwm3.SliderAlpha = CType(60, Short)
        Me.led_Pwm3.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm3.SliderEnable = True
        Me.led_Pwm3.TabIndex = 1002
        Me.led_Pwm3.Text = "0"
        Me.led_Pwm3.Value = 0
        Me.led_Pwm3.ValueInt = 0
        '
        'led_Pwm2
        '
        Me.led_Pwm2.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm2.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm2.Digits = 0
        Me.led_Pwm2.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm2.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm2.Location = New System.Drawing.Point(80, 40)
        Me.led_Pwm2.LockEnable = True
        Me.led_Pwm2.Max = 26
        Me.led_Pwm2.MaxLength = 2
        Me.led_Pwm2.Min = 0
        Me.led_Pwm2.Name = "led_Pwm2"
        Me.led_Pwm2.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm2.SkaleFaktor = 1
        Me.led_Pwm2.SliderAlpha = CType(60, Short)
        Me.led_Pwm2.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm2.SliderEnable = True
        Me.led_Pwm2.TabIndex = 1001
        Me.led_Pwm2.Text = "0"
        Me.led_Pwm2.Value = 0
        Me.led_Pwm2.ValueInt = 0
        '
        'led_Pwm1
        '
        Me.led_Pwm1.BackColor = System.Drawing.SystemColors.Control
        Me.led_Pwm1.BackColor1 = System.Drawing.SystemColors.Control
        Me.led_Pwm1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.led_Pwm1.Digits = 0
        Me.led_Pwm1.EditColor = System.Drawing.Color.Wheat
        Me.led_Pwm1.InputType = MivoTix.NumEditType.Decimal
        Me.led_Pwm1.Location = New System.Drawing.Point(16, 40)
        Me.led_Pwm1.LockEnable = True
        Me.led_Pwm1.Max = 26
        Me.led_Pwm1.MaxLength = 2
        Me.led_Pwm1.Min = 0
        Me.led_Pwm1.Name = "led_Pwm1"
        Me.led_Pwm1.Size = New System.Drawing.Size(56, 20)
        Me.led_Pwm1.SkaleFaktor = 1
        Me.led_Pwm1.SliderAlpha = CType(60, Short)
        Me.led_Pwm1.SliderColor = System.Drawing.Color.Gray
        Me.led_Pwm1.SliderEnable = True
        Me.led_Pwm1.TabIndex = 1000
        Me.led_Pwm1.Text = "0"
        Me.led_Pwm1.Value = 0
        Me.led_Pwm1.ValueInt = 0
        '
        'DocumentContainer
        '
        Me.DocumentContainer.BorderStyle = CType(5, TD.SandDock.Rendering.BorderStyle)
        Me.DocumentContainer.Controls.Add(Me.dc_Out)
        Me.DocumentContainer.Controls.Add(Me.dc_key)
        Me.DocumentContainer.Controls.Add(Me.dc_Script)
        Me.DocumentContainer.Controls.Add(Me.dc_Macro)
        Me.DocumentContainer.Controls.Add(Me.dc_Settings)
        Me.DocumentContainer.Controls.Add(Me.dc_aquastream)
        Me.DocumentContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.DocumentContainer.DockingManager = TD.SandDock.DockingManager.Whidbey
        Me.DocumentContainer.Guid = New System.Guid("1868281b-99a7-46bf-91c6-43bb18b72d4f")
        Me.DocumentContainer.LayoutSystem = New TD.SandDock.SplitLayoutSystem(250, 400, System.Windows.Forms.Orientation.Horizontal, New TD.SandDock.LayoutSystemBase() {New TD.SandDock.DocumentLayoutSystem(720, 545, New TD.SandDock.DockControl() {Me.dc_Out, Me.dc_key, Me.dc_Script, Me.dc_Macro, Me.dc_aquastream, Me.dc_Settings}, Me.dc_Out)})
        Me.DocumentContainer.Location = New System.Drawing.Point(0, 22)
        Me.DocumentContainer.Manager = Nothing
        Me.DocumentContainer.MinimumSize = 150
        Me.DocumentContainer.Name = "DocumentContainer"
        Me.DocumentContainer.Renderer = New TD.SandDock.Rendering.Office2003Renderer
        Me.DocumentContainer.Size = New System.Drawing.Size(722, 547)
        Me.DocumentContainer.TabIndex = 4
        '
        'dc_Macro
        '
        Me.dc_Macro.Controls.Add(Me.mac_GroupPlay)
        Me.dc_Macro.Controls.Add(Me.mak_GroupRecordMacro)
        Me.dc_Macro.Guid = New System.Guid("8df5a8db-89e9-46a0-a264-5b4b2d7b12d0")
        Me.dc_Macro.Location = New System.Drawing.Point(5, 33)
        Me.dc_Macro.Name = "dc_Macro"
        Me.dc_Macro.Size = New System.Drawing.Size(712, 509)
        Me.dc_Macro.TabIndex = 13
        Me.dc_Macro.Text = "Makro"
        '
        'mac_GroupPlay
        '
        Me.mac_GroupPlay.Controls.Add(Me.mac_MacroDelete)
        Me.mac_GroupPlay.Controls.Add(Me.mac_MacroListBox)
        Me.mac_GroupPlay.Controls.Add(Me.mac_PlayMacronameLabel)
        Me.mac_GroupPlay.Controls.Add(Me.mac_PlayMacroName)
        Me.mac_GroupPlay.Controls.Add(Me.mac_PlayMacro)
        Me.mac_GroupPlay.Location = New System.Drawing.Point(8, 120)
        Me.mac_GroupPlay.Name = "mac_GroupPlay"
        Me.mac_GroupPlay.Size = New System.Drawing.Size(544, 168)
        Me.mac_GroupPlay.TabIndex = 1
        Me.mac_GroupPlay.TabStop = False
        Me.mac_GroupPlay.Text = "Makro abspielen"
        '
        'mac_MacroDelete
        '
        Me.mac_MacroDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mac_MacroDelete.Location = New System.Drawing.Point(352, 56)
        Me.mac_MacroDelete.Name = "mac_MacroDelete"
        Me.mac_MacroDelete.Size = New System.Drawing.Size(176, 22)
        Me.mac_MacroDelete.TabIndex = 3012
        Me.mac_MacroDelete.Text = "Löschen"
        '
        'mac_MacroListBox
        '
        Me.mac_MacroListBox.Location = New System.Drawing.Point(112, 56)
        Me.mac_MacroListBox.Name = "mac_MacroListBox"
        Me.mac_MacroListBox.Size = New System.Drawing.Size(216, 95)
        Me.mac_MacroListBox.TabIndex = 3010
        '
        'mac_PlayMacronameLabel
        '
        Me.mac_PlayMacronameLabel.Location = New System.Drawing.Point(24, 32)
        Me.mac_PlayMacronameLabel.Name = "mac_PlayMacronameLabel"
        Me.mac_PlayMacronameLabel.Size = New System.Drawing.Size(88, 20)
        Me.mac_PlayMacronameLabel.TabIndex = 256
        Me.mac_PlayMacronameLabel.Text = "Makroname"
        Me.mac_PlayMacronameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mac_PlayMacroName
        '
        Me.mac_PlayMacroName.BackColor = System.Drawing.SystemColors.Control
        Me.mac_PlayMacroName.BackColor1 = System.Drawing.SystemColors.Control
        Me.mac_PlayMacroName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mac_PlayMacroName.Digits = 0
        Me.mac_PlayMacroName.EditColor = System.Drawing.Color.Wheat
        Me.mac_PlayMacroName.InputType = MivoTix.NumEditType.Text
        Me.mac_PlayMacroName.Location = New System.Drawing.Point(112, 32)
        Me.mac_PlayMacroName.LockEnable = True
        Me.mac_PlayMacroName.Max = 1000
        Me.mac_PlayMacroName.MaxLength = 255
        Me.mac_PlayMacroName.Min = 0
        Me.mac_PlayMacroName.Name = "mac_PlayMacroName"
        Me.mac_PlayMacroName.Size = New System.Drawing.Size(216, 20)
        Me.mac_PlayMacroName.SkaleFaktor = 1
        Me.mac_PlayMacroName.SliderAlpha = CType(70, Short)
        Me.mac_PlayMacroName.SliderColor = System.Drawing.SystemColors.Control
        Me.mac_PlayMacroName.SliderEnable = False
        Me.mac_PlayMacroName.TabIndex = 3009
        Me.mac_PlayMacroName.Text = ""
        Me.mac_PlayMacroName.Value = 100
        Me.mac_PlayMacroName.ValueInt = 100
        '
        'mac_PlayMacro
        '
        Me.mac_PlayMacro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mac_PlayMacro.Location = New System.Drawing.Point(352, 32)
        Me.mac_PlayMacro.Name = "mac_PlayMacro"
        Me.mac_PlayMacro.Size = New System.Drawing.Size(176, 22)
        Me.mac_PlayMacro.TabIndex = 3011
        Me.mac_PlayMacro.Text = "Play"
        '
        'mak_GroupRecordMacro
        '
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_Step)
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_StepLabel)
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_PlayTimeLabel)
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_PlayTime)
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_MacroNameLabel)
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_MacroName)
        Me.mak_GroupRecordMacro.Controls.Add(Me.mac_SaveMacro)
        Me.mak_GroupRecordMacro.Location = New System.Drawing.Point(8, 16)
        Me.mak_GroupRecordMacro.Name = "mak_GroupRecordMacro"
        Me.mak_GroupRecordMacro.Size = New System.Drawing.Size(544, 96)
        Me.mak_GroupRecordMacro.TabIndex = 0
        Me.mak_GroupRecordMacro.TabStop = False
        Me.mak_GroupRecordMacro.Text = "Makro aufnehmen"
        '
        'mac_Step
        '
        Me.mac_Step.Location = New System.Drawing.Point(488, 24)
        Me.mac_Step.Name = "mac_Step"
        Me.mac_Step.Size = New System.Drawing.Size(40, 20)
        Me.mac_Step.TabIndex = 258
        Me.mac_Step.Text = "0"
        '
        'mac_StepLabel
        '
        Me.mac_StepLabel.Location = New System.Drawing.Point(352, 24)
        Me.mac_StepLabel.Name = "mac_StepLabel"
        Me.mac_StepLabel.Size = New System.Drawing.Size(128, 20)
        Me.mac_StepLabel.TabIndex = 257
        Me.mac_StepLabel.Text = "Aktueller Schritt:"
        Me.mac_StepLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mac_PlayTimeLabel
        '
        Me.mac_PlayTimeLabel.Location = New System.Drawing.Point(16, 56)
        Me.mac_PlayTimeLabel.Name = "mac_PlayTimeLabel"
        Me.mac_PlayTimeLabel.Size = New System.Drawing.Size(192, 20)
        Me.mac_PlayTimeLabel.TabIndex = 256
        Me.mac_PlayTimeLabel.Text = "Abspielzeit in Sek."
        Me.mac_PlayTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mac_PlayTime
        '
        Me.mac_PlayTime.BackColor = System.Drawing.SystemColors.Control
        Me.mac_PlayTime.BackColor1 = System.Drawing.SystemColors.Control
        Me.mac_PlayTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mac_PlayTime.Digits = 1
        Me.mac_PlayTime.EditColor = System.Drawing.Color.Wheat
        Me.mac_PlayTime.InputType = MivoTix.NumEditType.Float
        Me.mac_PlayTime.Location = New System.Drawing.Point(224, 56)
        Me.mac_PlayTime.LockEnable = True
        Me.mac_PlayTime.Max = 1200
        Me.mac_PlayTime.MaxLength = 5
        Me.mac_PlayTime.Min = 0
        Me.mac_PlayTime.Name = "mac_PlayTime"
        Me.mac_PlayTime.Size = New System.Drawing.Size(104, 20)
        Me.mac_PlayTime.SkaleFaktor = 10
        Me.mac_PlayTime.SliderAlpha = CType(60, Short)
        Me.mac_PlayTime.SliderColor = System.Drawing.Color.Gray
        Me.mac_PlayTime.SliderEnable = True
        Me.mac_PlayTime.TabIndex = 3007
        Me.mac_PlayTime.Text = "0,1"
        Me.mac_PlayTime.Value = 0.1
        Me.mac_PlayTime.ValueInt = 1
        '
        'mac_MacroNameLabel
        '
        Me.mac_MacroNameLabel.Location = New System.Drawing.Point(16, 24)
        Me.mac_MacroNameLabel.Name = "mac_MacroNameLabel"
        Me.mac_MacroNameLabel.Size = New System.Drawing.Size(88, 20)
        Me.mac_MacroNameLabel.TabIndex = 254
        Me.mac_MacroNameLabel.Text = "Makroname"
        Me.mac_MacroNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'mac_MacroName
        '
        Me.mac_MacroName.BackColor = System.Drawing.SystemColors.Control
        Me.mac_MacroName.BackColor1 = System.Drawing.SystemColors.Control
        Me.mac_MacroName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.mac_MacroName.Digits = 0
        Me.mac_MacroName.EditColor = System.Drawing.Color.Wheat
        Me.mac_MacroName.InputType = MivoTix.NumEditType.Text
        Me.mac_MacroName.Location = New System.Drawing.Point(112, 24)
        Me.mac_MacroName.LockEnable = True
        Me.mac_MacroName.Max = 1000
        Me.mac_MacroName.MaxLength = 255
        Me.mac_MacroName.Min = 0
        Me.mac_MacroName.Name = "mac_MacroName"
        Me.mac_MacroName.Size = New System.Drawing.Size(216, 20)
        Me.mac_MacroName.SkaleFaktor = 1
        Me.mac_MacroName.SliderAlpha = CType(70, Short)
        Me.mac_MacroName.SliderColor = System.Drawing.SystemColors.Control
        Me.mac_MacroName.SliderEnable = False
        Me.mac_MacroName.TabIndex = 3006
        Me.mac_MacroName.Text = ""
        Me.mac_MacroName.Value = 100
        Me.mac_MacroName.ValueInt = 100
        '
        'mac_SaveMacro
        '
        Me.mac_SaveMacro.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.mac_SaveMacro.Location = New System.Drawing.Point(352, 56)
        Me.mac_SaveMacro.Name = "mac_SaveMacro"
        Me.mac_SaveMacro.Size = New System.Drawing.Size(176, 22)
        Me.mac_SaveMacro.TabIndex = 3008
        Me.mac_SaveMacro.Text = "Sichere Zustand"
        '
        'dc_Script
        '
        Me.dc_Script.Controls.Add(Me.scr_GroupScript)
        Me.dc_Script.Guid = New System.Guid("46564e1f-7910-4201-ad14-bbf2354aad09")
        Me.dc_Script.Location = New System.Drawing.Point(5, 33)
        Me.dc_Script.Name = "dc_Script"
        Me.dc_Script.Size = New System.Drawing.Size(712, 509)
        Me.dc_Script.TabIndex = 9
        Me.dc_Script.Text = "Scriptsteuerung"
        '
        'scr_GroupScript
        '
        Me.scr_GroupScript.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scr_GroupScript.Controls.Add(Me.scr_StopScript)
        Me.scr_GroupScript.Controls.Add(Me.scr_AutostartScipt)
        Me.scr_GroupScript.Controls.Add(Me.scr_AutostartScriptLabel)
        Me.scr_GroupScript.Controls.Add(Me.scr_StartScript)
        Me.scr_GroupScript.Controls.Add(Me.scr_SaveScript)
        Me.scr_GroupScript.Controls.Add(Me.scr_LoadScript)
        Me.scr_GroupScript.Controls.Add(Me.scr_ScriptPath)
        Me.scr_GroupScript.Controls.Add(Me.scr_ScriptBox)
        Me.scr_GroupScript.Location = New System.Drawing.Point(8, 8)
        Me.scr_GroupScript.Name = "scr_GroupScript"
        Me.scr_GroupScript.Size = New System.Drawing.Size(694, 492)
        Me.scr_GroupScript.TabIndex = 243
        Me.scr_GroupScript.TabStop = False
        Me.scr_GroupScript.Text = "Script"
        '
        'scr_StopScript
        '
        Me.scr_StopScript.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.scr_StopScript.Location = New System.Drawing.Point(224, 16)
        Me.scr_StopScript.Name = "scr_StopScript"
        Me.scr_StopScript.Size = New System.Drawing.Size(160, 22)
        Me.scr_StopScript.TabIndex = 3006
        Me.scr_StopScript.Text = "Stoppe Script"
        '
        'scr_AutostartScipt
        '
        Me.scr_AutostartScipt.BackColor = System.Drawing.Color.White
        Me.scr_AutostartScipt.BackgroundImage = CType(resources.GetObject("scr_AutostartScipt.BackgroundImage"), System.Drawing.Image)
        Me.scr_AutostartScipt.ChangeStatus = True
        Me.scr_AutostartScipt.Checked = False
        Me.scr_AutostartScipt.FalseColor = System.Drawing.Color.White
        Me.scr_AutostartScipt.FalseImage = CType(resources.GetObject("scr_AutostartScipt.FalseImage"), System.Drawing.Image)
        Me.scr_AutostartScipt.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.scr_AutostartScipt.Location = New System.Drawing.Point(400, 20)
        Me.scr_AutostartScipt.Name = "scr_AutostartScipt"
        Me.scr_AutostartScipt.Size = New System.Drawing.Size(16, 16)
        Me.scr_AutostartScipt.TabIndex = 3001
        Me.scr_AutostartScipt.TrueColor = System.Drawing.Color.Lime
        Me.scr_AutostartScipt.TrueImage = CType(resources.GetObject("scr_AutostartScipt.TrueImage"), System.Drawing.Image)
        '
        'scr_AutostartScriptLabel
        '
        Me.scr_AutostartScriptLabel.Location = New System.Drawing.Point(424, 16)
        Me.scr_AutostartScriptLabel.Name = "scr_AutostartScriptLabel"
        Me.scr_AutostartScriptLabel.Size = New System.Drawing.Size(264, 20)
        Me.scr_AutostartScriptLabel.TabIndex = 249
        Me.scr_AutostartScriptLabel.Text = "Script automatisch mit Programmstart ausführen"
        Me.scr_AutostartScriptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'scr_StartScript
        '
        Me.scr_StartScript.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.scr_StartScript.Location = New System.Drawing.Point(16, 16)
        Me.scr_StartScript.Name = "scr_StartScript"
        Me.scr_StartScript.Size = New System.Drawing.Size(200, 22)
        Me.scr_StartScript.TabIndex = 3000
        Me.scr_StartScript.Text = "Starte Script"
        '
        'scr_SaveScript
        '
        Me.scr_SaveScript.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.scr_SaveScript.Location = New System.Drawing.Point(16, 48)
        Me.scr_SaveScript.Name = "scr_SaveScript"
        Me.scr_SaveScript.Size = New System.Drawing.Size(88, 22)
        Me.scr_SaveScript.TabIndex = 3002
        Me.scr_SaveScript.Text = "Script sichern"
        '
        'scr_LoadScript
        '
        Me.scr_LoadScript.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.scr_LoadScript.Location = New System.Drawing.Point(112, 48)
        Me.scr_LoadScript.Name = "scr_LoadScript"
        Me.scr_LoadScript.Size = New System.Drawing.Size(104, 22)
        Me.scr_LoadScript.TabIndex = 3003
        Me.scr_LoadScript.Text = "Script auswählen"
        '
        'scr_ScriptPath
        '
        Me.scr_ScriptPath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scr_ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.scr_ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.scr_ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scr_ScriptPath.Digits = 0
        Me.scr_ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.scr_ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.scr_ScriptPath.Location = New System.Drawing.Point(224, 48)
        Me.scr_ScriptPath.LockEnable = True
        Me.scr_ScriptPath.Max = 1000
        Me.scr_ScriptPath.MaxLength = 255
        Me.scr_ScriptPath.Min = 0
        Me.scr_ScriptPath.Name = "scr_ScriptPath"
        Me.scr_ScriptPath.Size = New System.Drawing.Size(462, 20)
        Me.scr_ScriptPath.SkaleFaktor = 1
        Me.scr_ScriptPath.SliderAlpha = CType(70, Short)
        Me.scr_ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.scr_ScriptPath.SliderEnable = False
        Me.scr_ScriptPath.TabIndex = 3004
        Me.scr_ScriptPath.Text = ""
        Me.scr_ScriptPath.Value = 100
        Me.scr_ScriptPath.ValueInt = 100
        '
        'scr_ScriptBox
        '
        Me.scr_ScriptBox.AcceptsTab = True
        Me.scr_ScriptBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scr_ScriptBox.AutoWordSelection = True
        Me.scr_ScriptBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.scr_ScriptBox.DetectUrls = False
        Me.scr_ScriptBox.Location = New System.Drawing.Point(8, 80)
        Me.scr_ScriptBox.Name = "scr_ScriptBox"
        Me.scr_ScriptBox.ShowSelectionMargin = True
        Me.scr_ScriptBox.Size = New System.Drawing.Size(678, 404)
        Me.scr_ScriptBox.TabIndex = 3005
        Me.scr_ScriptBox.Text = "''[VB]	'ist die kennzeichnung für ein visual basic script (muss am anfang der datei s" & _
            "tehen)" & Global.Microsoft.VisualBasic.ChrW(10) & "shared MultiswitchData as myTranslationClasses.m" & _
            "ultiswitch_Rev141" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "Public Function StartScript(ByVal WriteData" & _
            " as myTranslationClasses.multiswitch_Rev141, ByRef ReadData as myTranslationCla" & _
            "sses.multiswitch_Rev141, ByVal Usb as MyUSB.HidControl,ByVal UsbAdress as Integer" & _
            ") As String" & Global.Microsoft.VisualBasic.ChrW(10) & "	dim Obj as ScriptFunctions" & Global.Microsoft.VisualBasic.ChrW(10) & "	" & Global.Microsoft.VisualBasic.ChrW(10) & "	Obj" & _
            "= new ScriptFunctions" & Global.Microsoft.VisualBasic.ChrW(10) & "	Obj.HIDDeviceNumber = UsbAdress" & Global.Microsoft.VisualBasic.ChrW(10) & "	Obj.HIDCont" & _
            "rol= Usb" & Global.Microsoft.VisualBasic.ChrW(10) & "	MultiswitchData= WriteData" & Global.Microsoft.VisualBasic.ChrW(10) & "	ReadData.ReadLock =" & _
            " True" & Global.Microsoft.VisualBasic.ChrW(10) & "	Obj.Blink(WriteData)" & Global.Microsoft.VisualBasic.ChrW(10) & "	ReadData.ReadLock = false" & Global.Microsoft.VisualBasic.ChrW(10) & "End Function" & _
            Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "Public Class ScriptFunctions" & Global.Microsoft.VisualBasic.ChrW(10) & "	Public " & _
            "HIDControl As MyUSB.HidControl" & Global.Microsoft.VisualBasic.ChrW(10) & "	Public HIDDeviceNumber As Integer" & Global.Microsoft.VisualBasic.ChrW(10) & "	P" & _
            "ublic Success as Boolean" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "	public sub Box(ByVal s as String)" & Global.Microsoft.VisualBasic.ChrW(10) & "		Me" & _
            "ssageBox.Show(s)" & Global.Microsoft.VisualBasic.ChrW(10) & "	end sub" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "	Private Sub WriteToDevice(ByVal Data as myTranslationClasse" & _
            "s.multiswitch_Rev141, ByVal TransferType As myTranslationClasses.multiswitch_Rev1" & _
            "41.TransferTypeRegister)" & Global.Microsoft.VisualBasic.ChrW(10) & "		Dim OutString As String" & Global.Microsoft.VisualBasic.ChrW(10) & "		OutString = Data.CreateS" & _
            "tringFromStructure(TransferType)" & Global.Microsoft.VisualBasic.ChrW(10) & "		If HIDControl.ControlBusy = False Then" & Global.Microsoft.VisualBasic.ChrW(10) & "			Success = HI" & _
            "DControl.WriteToDevice(HIDDeviceNumber,OutString)" & Global.Microsoft.VisualBasic.ChrW(10) & "			If (Success = false) then" & Global.Microsoft.VisualBasic.ChrW(10) & "				Box(" & Global.Microsoft.VisualBasic.ChrW(34) & "Fehler" & Global.Microsoft.VisualBasic.ChrW(34) & ")" & Global.Microsoft.VisualBasic.ChrW(10) & "			End " & _
            "If" & Global.Microsoft.VisualBasic.ChrW(10) & "		End If" & Global.Microsoft.VisualBasic.ChrW(10) & "	End Sub" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "	" & Global.Microsoft.VisualBasic.ChrW(10) & "	pu" & _
            "blic sub Blink(ByVal Data as myTranslationClasses.multiswitch_Rev141)" & Global.Microsoft.VisualBasic.ChrW(10) & "		dim i,j,k as integer" & Global.Microsoft.VisualBasic.ChrW(10) & "		" & Global.Microsoft.VisualBasic.ChrW(10) & _
            "		for i=1 to 8" & Global.Microsoft.VisualBasic.ChrW(10) & "			Data.AmpPwm(i) = 0" & Global.Microsoft.VisualBasic.ChrW(10) & "		Next" & Global.Microsoft.VisualBasic.ChrW(10) & "		WriteToDevice(Data , my" & _
            "TranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTPUT)" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "		for i=1 to 8" & Global.Microsoft.VisualBasic.ChrW(10) & "			M" & _
            "ultiswitchData.AmpPwm(i) = 25" & Global.Microsoft.VisualBasic.ChrW(10) & "			WriteToDevice(Data , myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTP" & _
            "UT)" & Global.Microsoft.VisualBasic.ChrW(10) & "			System.Threading.Thread.Sleep(100)" & Global.Microsoft.VisualBasic.ChrW(10) & "		next" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "		for" & _
            " i=1 to 8" & Global.Microsoft.VisualBasic.ChrW(10) & "			Data.AmpPwm(9-i) = 0" & Global.Microsoft.VisualBasic.ChrW(10) & "			WriteToDevice(Data , myTranslationClasses.multiswitch_Rev14" & _
            "1.TransferTypeRegister.OUTPUT)" & Global.Microsoft.VisualBasic.ChrW(10) & "			System.Threading.Thread.Sleep(100)" & Global.Microsoft.VisualBasic.ChrW(10) & "		next" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "		" & Global.Microsoft.VisualBasic.ChrW(10) & _
            "		for i=1 to 8" & Global.Microsoft.VisualBasic.ChrW(10) & "			Data.LedPwm(i) = 0" & Global.Microsoft.VisualBasic.ChrW(10) & "		Next" & Global.Microsoft.VisualBasic.ChrW(10) & "		WriteToDevice(Data , my" & _
            "TranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTPUT)" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "		for i=1 to 8" & Global.Microsoft.VisualBasic.ChrW(10) & "			M" & _
            "ultiswitchData.LedPwm(i) = 25" & Global.Microsoft.VisualBasic.ChrW(10) & "			WriteToDevice(Data , myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTP" & _
            "UT)" & Global.Microsoft.VisualBasic.ChrW(10) & "			System.Threading.Thread.Sleep(100)" & Global.Microsoft.VisualBasic.ChrW(10) & "		next" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "		for" & _
            " i=1 to 8" & Global.Microsoft.VisualBasic.ChrW(10) & "			Data.LedPwm(9-i) = 0" & Global.Microsoft.VisualBasic.ChrW(10) & "			WriteToDevice(Data , myTranslationClasses.multiswitch_Rev14" & _
            "1.TransferTypeRegister.OUTPUT)" & Global.Microsoft.VisualBasic.ChrW(10) & "			System.Threading.Thread.Sleep(100)" & Global.Microsoft.VisualBasic.ChrW(10) & "		next" & _
            Global.Microsoft.VisualBasic.ChrW(10) & "	end Sub" & Global.Microsoft.VisualBasic.ChrW(10) & "" & Global.Microsoft.VisualBasic.ChrW(10) & "end Class"
        Me.scr_ScriptBox.WordWrap = False
        '
        'dc_key
        '
        Me.dc_key.Controls.Add(Me.key_AbortScript)
        Me.dc_key.Controls.Add(Me.key_Button8MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button7MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button6MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button5MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button4MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button3MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button2MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button1MakroSelect)
        Me.dc_key.Controls.Add(Me.key_Button8SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button8ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button8ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button8ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button8MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button8MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button7SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button7ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button7ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button7ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button7MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button7MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button6SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button6ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button6ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button6ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button6MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button6MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button5SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button5ScriptEnable)
    End Sub

End Class
