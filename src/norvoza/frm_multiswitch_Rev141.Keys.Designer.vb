Imports myTranslation_Classes.Translate
Imports aqua_main

Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

#Region " Vom Windows Form Designer generierter Code "


    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart3()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_multiswitch_Rev141))
        Me.dc_key.Controls.Add(Me.key_Button5ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button5ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button5MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button5MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button4SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button4ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button4ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button4ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button4MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button4MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button3SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button3ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button3ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button3ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button3MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button3MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button2SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button2ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button2ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button2ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button2MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button2MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button1SciptLabel)
        Me.dc_key.Controls.Add(Me.key_Button1ScriptEnable)
        Me.dc_key.Controls.Add(Me.key_Button1ScriptPath)
        Me.dc_key.Controls.Add(Me.key_Button1ScriptSel)
        Me.dc_key.Controls.Add(Me.key_Button1MakroLabel)
        Me.dc_key.Controls.Add(Me.key_Button1MakroEnable)
        Me.dc_key.Controls.Add(Me.key_Button8)
        Me.dc_key.Controls.Add(Me.key_Button7)
        Me.dc_key.Controls.Add(Me.key_Button6)
        Me.dc_key.Controls.Add(Me.key_Button5)
        Me.dc_key.Controls.Add(Me.key_Button4)
        Me.dc_key.Controls.Add(Me.key_Button3)
        Me.dc_key.Controls.Add(Me.key_Button2)
        Me.dc_key.Controls.Add(Me.key_Button1)
        Me.dc_key.Guid = New System.Guid("70263c44-5982-4a43-85eb-8fb11f80f481")
        Me.dc_key.Location = New System.Drawing.Point(5, 33)
        Me.dc_key.Name = "dc_key"
        Me.dc_key.Size = New System.Drawing.Size(712, 509)
        Me.dc_key.TabIndex = 10
        Me.dc_key.Text = "Tasten"


        '
        'key_AbortScript
        '
        Me.key_AbortScript.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_AbortScript.Location = New System.Drawing.Point(408, 488)
        Me.key_AbortScript.Name = "key_AbortScript"
        Me.key_AbortScript.Size = New System.Drawing.Size(288, 22)
        Me.key_AbortScript.TabIndex = 2040
        Me.key_AbortScript.Text = "Ausführung aller Scripte abbrechen."
        '
        'key_Button8MakroSelect
        '
        Me.key_Button8MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button8MakroSelect.Location = New System.Drawing.Point(152, 440)
        Me.key_Button8MakroSelect.Name = "key_Button8MakroSelect"
        Me.key_Button8MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button8MakroSelect.TabIndex = 2035
        Me.key_Button8MakroSelect.Text = "Nothing in Database"
        '
        'key_Button7MakroSelect
        '
        Me.key_Button7MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button7MakroSelect.Location = New System.Drawing.Point(152, 376)
        Me.key_Button7MakroSelect.Name = "key_Button7MakroSelect"
        Me.key_Button7MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button7MakroSelect.TabIndex = 2030
        Me.key_Button7MakroSelect.Text = "Nothing in Database"
        '
        'key_Button6MakroSelect
        '
        Me.key_Button6MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button6MakroSelect.Location = New System.Drawing.Point(152, 312)
        Me.key_Button6MakroSelect.Name = "key_Button6MakroSelect"
        Me.key_Button6MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button6MakroSelect.TabIndex = 2025
        Me.key_Button6MakroSelect.Text = "Nothing in Database"
        '
        'key_Button5MakroSelect
        '
        Me.key_Button5MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button5MakroSelect.Location = New System.Drawing.Point(152, 248)
        Me.key_Button5MakroSelect.Name = "key_Button5MakroSelect"
        Me.key_Button5MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button5MakroSelect.TabIndex = 2020
        Me.key_Button5MakroSelect.Text = "Nothing in Database"
        '
        'key_Button4MakroSelect
        '
        Me.key_Button4MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button4MakroSelect.Location = New System.Drawing.Point(152, 184)
        Me.key_Button4MakroSelect.Name = "key_Button4MakroSelect"
        Me.key_Button4MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button4MakroSelect.TabIndex = 2015
        Me.key_Button4MakroSelect.Text = "Nothing in Database"
        '
        'key_Button3MakroSelect
        '
        Me.key_Button3MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button3MakroSelect.Location = New System.Drawing.Point(152, 120)
        Me.key_Button3MakroSelect.Name = "key_Button3MakroSelect"
        Me.key_Button3MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button3MakroSelect.TabIndex = 2010
        Me.key_Button3MakroSelect.Text = "Nothing in Database"
        '
        'key_Button2MakroSelect
        '
        Me.key_Button2MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button2MakroSelect.Location = New System.Drawing.Point(152, 64)
        Me.key_Button2MakroSelect.Name = "key_Button2MakroSelect"
        Me.key_Button2MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button2MakroSelect.TabIndex = 2005
        Me.key_Button2MakroSelect.Text = "Nothing in Database"
        '
        'key_Button1MakroSelect
        '
        Me.key_Button1MakroSelect.ForeColor = System.Drawing.SystemColors.ControlText
        Me.key_Button1MakroSelect.Location = New System.Drawing.Point(152, 8)
        Me.key_Button1MakroSelect.Name = "key_Button1MakroSelect"
        Me.key_Button1MakroSelect.Size = New System.Drawing.Size(232, 21)
        Me.key_Button1MakroSelect.TabIndex = 2000
        Me.key_Button1MakroSelect.Text = "Nothing in Database"
        '
        'key_Button8SciptLabel
        '
        Me.key_Button8SciptLabel.Location = New System.Drawing.Point(424, 464)
        Me.key_Button8SciptLabel.Name = "key_Button8SciptLabel"
        Me.key_Button8SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button8SciptLabel.TabIndex = 314
        Me.key_Button8SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button8SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button8ScriptEnable
        '
        Me.key_Button8ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button8ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button8ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button8ScriptEnable.ChangeStatus = True
        Me.key_Button8ScriptEnable.Checked = False
        Me.key_Button8ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button8ScriptEnable.FalseImage = CType(resources.GetObject("key_Button8ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button8ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button8ScriptEnable.Location = New System.Drawing.Point(408, 464)
        Me.key_Button8ScriptEnable.Name = "key_Button8ScriptEnable"
        Me.key_Button8ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button8ScriptEnable.TabIndex = 2039
        Me.key_Button8ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button8ScriptEnable.TrueImage = CType(resources.GetObject("key_Button8ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button8ScriptPath
        '
        Me.key_Button8ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button8ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button8ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button8ScriptPath.Digits = 0
        Me.key_Button8ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button8ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button8ScriptPath.Location = New System.Drawing.Point(520, 440)
        Me.key_Button8ScriptPath.LockEnable = True
        Me.key_Button8ScriptPath.Max = CType(1000, Double)
        Me.key_Button8ScriptPath.MaxLength = 255
        Me.key_Button8ScriptPath.Min = CType(0, Double)
        Me.key_Button8ScriptPath.Name = "key_Button8ScriptPath"
        Me.key_Button8ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button8ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button8ScriptPath.SliderAlpha = 70
        Me.key_Button8ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button8ScriptPath.SliderEnable = False
        Me.key_Button8ScriptPath.TabIndex = 2037
        Me.key_Button8ScriptPath.Text = ""
        Me.key_Button8ScriptPath.Value = CType(100, Double)
        Me.key_Button8ScriptPath.ValueInt = 100
        '
        'key_Button8ScriptSel
        '
        Me.key_Button8ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button8ScriptSel.Location = New System.Drawing.Point(408, 440)
        Me.key_Button8ScriptSel.Name = "key_Button8ScriptSel"
        Me.key_Button8ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button8ScriptSel.TabIndex = 2036
        Me.key_Button8ScriptSel.Text = "Script auswählen"
        '
        'key_Button8MakroLabel
        '
        Me.key_Button8MakroLabel.Location = New System.Drawing.Point(168, 464)
        Me.key_Button8MakroLabel.Name = "key_Button8MakroLabel"
        Me.key_Button8MakroLabel.Size = New System.Drawing.Size(216, 16)
        Me.key_Button8MakroLabel.TabIndex = 310
        Me.key_Button8MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button8MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button8MakroEnable
        '
        Me.key_Button8MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button8MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button8MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button8MakroEnable.ChangeStatus = True
        Me.key_Button8MakroEnable.Checked = False
        Me.key_Button8MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button8MakroEnable.FalseImage = CType(resources.GetObject("key_Button8MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button8MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button8MakroEnable.Location = New System.Drawing.Point(152, 464)
        Me.key_Button8MakroEnable.Name = "key_Button8MakroEnable"
        Me.key_Button8MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button8MakroEnable.TabIndex = 2038
        Me.key_Button8MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button8MakroEnable.TrueImage = CType(resources.GetObject("key_Button8MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button7SciptLabel
        '
        Me.key_Button7SciptLabel.Location = New System.Drawing.Point(424, 400)
        Me.key_Button7SciptLabel.Name = "key_Button7SciptLabel"
        Me.key_Button7SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button7SciptLabel.TabIndex = 307
        Me.key_Button7SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button7SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button7ScriptEnable
        '
        Me.key_Button7ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button7ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button7ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button7ScriptEnable.ChangeStatus = True
        Me.key_Button7ScriptEnable.Checked = False
        Me.key_Button7ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button7ScriptEnable.FalseImage = CType(resources.GetObject("key_Button7ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button7ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button7ScriptEnable.Location = New System.Drawing.Point(408, 400)
        Me.key_Button7ScriptEnable.Name = "key_Button7ScriptEnable"
        Me.key_Button7ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button7ScriptEnable.TabIndex = 2034
        Me.key_Button7ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button7ScriptEnable.TrueImage = CType(resources.GetObject("key_Button7ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button7ScriptPath
        '
        Me.key_Button7ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button7ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button7ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button7ScriptPath.Digits = 0
        Me.key_Button7ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button7ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button7ScriptPath.Location = New System.Drawing.Point(520, 376)
        Me.key_Button7ScriptPath.LockEnable = True
        Me.key_Button7ScriptPath.Max = CType(1000, Double)
        Me.key_Button7ScriptPath.MaxLength = 255
        Me.key_Button7ScriptPath.Min = CType(0, Double)
        Me.key_Button7ScriptPath.Name = "key_Button7ScriptPath"
        Me.key_Button7ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button7ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button7ScriptPath.SliderAlpha = 70
        Me.key_Button7ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button7ScriptPath.SliderEnable = False
        Me.key_Button7ScriptPath.TabIndex = 2032
        Me.key_Button7ScriptPath.Text = ""
        Me.key_Button7ScriptPath.Value = CType(100, Double)
        Me.key_Button7ScriptPath.ValueInt = 100
        '
        'key_Button7ScriptSel
        '
        Me.key_Button7ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button7ScriptSel.Location = New System.Drawing.Point(408, 376)
        Me.key_Button7ScriptSel.Name = "key_Button7ScriptSel"
        Me.key_Button7ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button7ScriptSel.TabIndex = 2031
        Me.key_Button7ScriptSel.Text = "Script auswählen"
        '
        'key_Button7MakroLabel
        '
        Me.key_Button7MakroLabel.Location = New System.Drawing.Point(168, 400)
        Me.key_Button7MakroLabel.Name = "key_Button7MakroLabel"
        Me.key_Button7MakroLabel.Size = New System.Drawing.Size(216, 16)
        Me.key_Button7MakroLabel.TabIndex = 303
        Me.key_Button7MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button7MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button7MakroEnable
        '
        Me.key_Button7MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button7MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button7MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button7MakroEnable.ChangeStatus = True
        Me.key_Button7MakroEnable.Checked = False
        Me.key_Button7MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button7MakroEnable.FalseImage = CType(resources.GetObject("key_Button7MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button7MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button7MakroEnable.Location = New System.Drawing.Point(152, 400)
        Me.key_Button7MakroEnable.Name = "key_Button7MakroEnable"
        Me.key_Button7MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button7MakroEnable.TabIndex = 2033
        Me.key_Button7MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button7MakroEnable.TrueImage = CType(resources.GetObject("key_Button7MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button6SciptLabel
        '
        Me.key_Button6SciptLabel.Location = New System.Drawing.Point(424, 336)
        Me.key_Button6SciptLabel.Name = "key_Button6SciptLabel"
        Me.key_Button6SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button6SciptLabel.TabIndex = 300
        Me.key_Button6SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button6SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button6ScriptEnable
        '
        Me.key_Button6ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button6ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button6ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button6ScriptEnable.ChangeStatus = True
        Me.key_Button6ScriptEnable.Checked = False
        Me.key_Button6ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button6ScriptEnable.FalseImage = CType(resources.GetObject("key_Button6ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button6ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button6ScriptEnable.Location = New System.Drawing.Point(408, 336)
        Me.key_Button6ScriptEnable.Name = "key_Button6ScriptEnable"
        Me.key_Button6ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button6ScriptEnable.TabIndex = 2029
        Me.key_Button6ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button6ScriptEnable.TrueImage = CType(resources.GetObject("key_Button6ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button6ScriptPath
        '
        Me.key_Button6ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button6ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button6ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button6ScriptPath.Digits = 0
        Me.key_Button6ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button6ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button6ScriptPath.Location = New System.Drawing.Point(520, 312)
        Me.key_Button6ScriptPath.LockEnable = True
        Me.key_Button6ScriptPath.Max = CType(1000, Double)
        Me.key_Button6ScriptPath.MaxLength = 255
        Me.key_Button6ScriptPath.Min = CType(0, Double)
        Me.key_Button6ScriptPath.Name = "key_Button6ScriptPath"
        Me.key_Button6ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button6ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button6ScriptPath.SliderAlpha = 70
        Me.key_Button6ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button6ScriptPath.SliderEnable = False
        Me.key_Button6ScriptPath.TabIndex = 2027
        Me.key_Button6ScriptPath.Text = ""
        Me.key_Button6ScriptPath.Value = CType(100, Double)
        Me.key_Button6ScriptPath.ValueInt = 100
        '
        'key_Button6ScriptSel
        '
        Me.key_Button6ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button6ScriptSel.Location = New System.Drawing.Point(408, 312)
        Me.key_Button6ScriptSel.Name = "key_Button6ScriptSel"
        Me.key_Button6ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button6ScriptSel.TabIndex = 2026
        Me.key_Button6ScriptSel.Text = "Script auswählen"
        '
        'key_Button6MakroLabel
        '
        Me.key_Button6MakroLabel.Location = New System.Drawing.Point(168, 336)
        Me.key_Button6MakroLabel.Name = "key_Button6MakroLabel"
        Me.key_Button6MakroLabel.Size = New System.Drawing.Size(216, 16)
        Me.key_Button6MakroLabel.TabIndex = 296
        Me.key_Button6MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button6MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button6MakroEnable
        '
        Me.key_Button6MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button6MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button6MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button6MakroEnable.ChangeStatus = True
        Me.key_Button6MakroEnable.Checked = False
        Me.key_Button6MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button6MakroEnable.FalseImage = CType(resources.GetObject("key_Button6MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button6MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button6MakroEnable.Location = New System.Drawing.Point(152, 336)
        Me.key_Button6MakroEnable.Name = "key_Button6MakroEnable"
        Me.key_Button6MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button6MakroEnable.TabIndex = 2028
        Me.key_Button6MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button6MakroEnable.TrueImage = CType(resources.GetObject("key_Button6MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button5SciptLabel
        '
        Me.key_Button5SciptLabel.Location = New System.Drawing.Point(424, 272)
        Me.key_Button5SciptLabel.Name = "key_Button5SciptLabel"
        Me.key_Button5SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button5SciptLabel.TabIndex = 293
        Me.key_Button5SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button5SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button5ScriptEnable
        '
        Me.key_Button5ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button5ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button5ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button5ScriptEnable.ChangeStatus = True
        Me.key_Button5ScriptEnable.Checked = False
        Me.key_Button5ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button5ScriptEnable.FalseImage = CType(resources.GetObject("key_Button5ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button5ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button5ScriptEnable.Location = New System.Drawing.Point(408, 272)
        Me.key_Button5ScriptEnable.Name = "key_Button5ScriptEnable"
        Me.key_Button5ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button5ScriptEnable.TabIndex = 2024
        Me.key_Button5ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button5ScriptEnable.TrueImage = CType(resources.GetObject("key_Button5ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button5ScriptPath
        '
        Me.key_Button5ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button5ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button5ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button5ScriptPath.Digits = 0
        Me.key_Button5ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button5ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button5ScriptPath.Location = New System.Drawing.Point(520, 248)
        Me.key_Button5ScriptPath.LockEnable = True
        Me.key_Button5ScriptPath.Max = CType(1000, Double)
        Me.key_Button5ScriptPath.MaxLength = 255
        Me.key_Button5ScriptPath.Min = CType(0, Double)
        Me.key_Button5ScriptPath.Name = "key_Button5ScriptPath"
        Me.key_Button5ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button5ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button5ScriptPath.SliderAlpha = 70
        Me.key_Button5ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button5ScriptPath.SliderEnable = False
        Me.key_Button5ScriptPath.TabIndex = 2022
        Me.key_Button5ScriptPath.Text = ""
        Me.key_Button5ScriptPath.Value = CType(100, Double)
        Me.key_Button5ScriptPath.ValueInt = 100
        '
        'key_Button5ScriptSel
        '
        Me.key_Button5ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button5ScriptSel.Location = New System.Drawing.Point(408, 248)
        Me.key_Button5ScriptSel.Name = "key_Button5ScriptSel"
        Me.key_Button5ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button5ScriptSel.TabIndex = 2021
        Me.key_Button5ScriptSel.Text = "Script auswählen"
        '
        'key_Button5MakroLabel
        '
        Me.key_Button5MakroLabel.Location = New System.Drawing.Point(176, 272)
        Me.key_Button5MakroLabel.Name = "key_Button5MakroLabel"
        Me.key_Button5MakroLabel.Size = New System.Drawing.Size(208, 16)
        Me.key_Button5MakroLabel.TabIndex = 289
        Me.key_Button5MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button5MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button5MakroEnable
        '
        Me.key_Button5MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button5MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button5MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button5MakroEnable.ChangeStatus = True
        Me.key_Button5MakroEnable.Checked = False
        Me.key_Button5MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button5MakroEnable.FalseImage = CType(resources.GetObject("key_Button5MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button5MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button5MakroEnable.Location = New System.Drawing.Point(152, 272)
        Me.key_Button5MakroEnable.Name = "key_Button5MakroEnable"
        Me.key_Button5MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button5MakroEnable.TabIndex = 2023
        Me.key_Button5MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button5MakroEnable.TrueImage = CType(resources.GetObject("key_Button5MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button4SciptLabel
        '
        Me.key_Button4SciptLabel.Location = New System.Drawing.Point(424, 208)
        Me.key_Button4SciptLabel.Name = "key_Button4SciptLabel"
        Me.key_Button4SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button4SciptLabel.TabIndex = 286
        Me.key_Button4SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button4SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button4ScriptEnable
        '
        Me.key_Button4ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button4ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button4ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button4ScriptEnable.ChangeStatus = True
        Me.key_Button4ScriptEnable.Checked = False
        Me.key_Button4ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button4ScriptEnable.FalseImage = CType(resources.GetObject("key_Button4ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button4ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button4ScriptEnable.Location = New System.Drawing.Point(408, 208)
        Me.key_Button4ScriptEnable.Name = "key_Button4ScriptEnable"
        Me.key_Button4ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button4ScriptEnable.TabIndex = 2019
        Me.key_Button4ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button4ScriptEnable.TrueImage = CType(resources.GetObject("key_Button4ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button4ScriptPath
        '
        Me.key_Button4ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button4ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button4ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button4ScriptPath.Digits = 0
        Me.key_Button4ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button4ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button4ScriptPath.Location = New System.Drawing.Point(520, 184)
        Me.key_Button4ScriptPath.LockEnable = True
        Me.key_Button4ScriptPath.Max = CType(1000, Double)
        Me.key_Button4ScriptPath.MaxLength = 255
        Me.key_Button4ScriptPath.Min = CType(0, Double)
        Me.key_Button4ScriptPath.Name = "key_Button4ScriptPath"
        Me.key_Button4ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button4ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button4ScriptPath.SliderAlpha = 70
        Me.key_Button4ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button4ScriptPath.SliderEnable = False
        Me.key_Button4ScriptPath.TabIndex = 2017
        Me.key_Button4ScriptPath.Text = ""
        Me.key_Button4ScriptPath.Value = CType(100, Double)
        Me.key_Button4ScriptPath.ValueInt = 100
        '
        'key_Button4ScriptSel
        '
        Me.key_Button4ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button4ScriptSel.Location = New System.Drawing.Point(408, 184)
        Me.key_Button4ScriptSel.Name = "key_Button4ScriptSel"
        Me.key_Button4ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button4ScriptSel.TabIndex = 2016
        Me.key_Button4ScriptSel.Text = "Script auswählen"
        '
        'key_Button4MakroLabel
        '
        Me.key_Button4MakroLabel.Location = New System.Drawing.Point(176, 208)
        Me.key_Button4MakroLabel.Name = "key_Button4MakroLabel"
        Me.key_Button4MakroLabel.Size = New System.Drawing.Size(208, 16)
        Me.key_Button4MakroLabel.TabIndex = 282
        Me.key_Button4MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button4MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button4MakroEnable
        '
        Me.key_Button4MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button4MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button4MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button4MakroEnable.ChangeStatus = True
        Me.key_Button4MakroEnable.Checked = False
        Me.key_Button4MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button4MakroEnable.FalseImage = CType(resources.GetObject("key_Button4MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button4MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button4MakroEnable.Location = New System.Drawing.Point(152, 208)
        Me.key_Button4MakroEnable.Name = "key_Button4MakroEnable"
        Me.key_Button4MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button4MakroEnable.TabIndex = 2018
        Me.key_Button4MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button4MakroEnable.TrueImage = CType(resources.GetObject("key_Button4MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button3SciptLabel
        '
        Me.key_Button3SciptLabel.Location = New System.Drawing.Point(424, 144)
        Me.key_Button3SciptLabel.Name = "key_Button3SciptLabel"
        Me.key_Button3SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button3SciptLabel.TabIndex = 279
        Me.key_Button3SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button3SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button3ScriptEnable
        '
        Me.key_Button3ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button3ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button3ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button3ScriptEnable.ChangeStatus = True
        Me.key_Button3ScriptEnable.Checked = False
        Me.key_Button3ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button3ScriptEnable.FalseImage = CType(resources.GetObject("key_Button3ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button3ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button3ScriptEnable.Location = New System.Drawing.Point(408, 144)
        Me.key_Button3ScriptEnable.Name = "key_Button3ScriptEnable"
        Me.key_Button3ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button3ScriptEnable.TabIndex = 2014
        Me.key_Button3ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button3ScriptEnable.TrueImage = CType(resources.GetObject("key_Button3ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button3ScriptPath
        '
        Me.key_Button3ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button3ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button3ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button3ScriptPath.Digits = 0
        Me.key_Button3ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button3ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button3ScriptPath.Location = New System.Drawing.Point(520, 120)
        Me.key_Button3ScriptPath.LockEnable = True
        Me.key_Button3ScriptPath.Max = CType(1000, Double)
        Me.key_Button3ScriptPath.MaxLength = 255
        Me.key_Button3ScriptPath.Min = CType(0, Double)
        Me.key_Button3ScriptPath.Name = "key_Button3ScriptPath"
        Me.key_Button3ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button3ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button3ScriptPath.SliderAlpha = 70
        Me.key_Button3ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button3ScriptPath.SliderEnable = False
        Me.key_Button3ScriptPath.TabIndex = 2012
        Me.key_Button3ScriptPath.Text = ""
        Me.key_Button3ScriptPath.Value = CType(100, Double)
        Me.key_Button3ScriptPath.ValueInt = 100
        '
        'key_Button3ScriptSel
        '
        Me.key_Button3ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button3ScriptSel.Location = New System.Drawing.Point(408, 120)
        Me.key_Button3ScriptSel.Name = "key_Button3ScriptSel"
        Me.key_Button3ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button3ScriptSel.TabIndex = 2011
        Me.key_Button3ScriptSel.Text = "Script auswählen"
        '
        'key_Button3MakroLabel
        '
        Me.key_Button3MakroLabel.Location = New System.Drawing.Point(176, 144)
        Me.key_Button3MakroLabel.Name = "key_Button3MakroLabel"
        Me.key_Button3MakroLabel.Size = New System.Drawing.Size(208, 16)
        Me.key_Button3MakroLabel.TabIndex = 275
        Me.key_Button3MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button3MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button3MakroEnable
        '
        Me.key_Button3MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button3MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button3MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button3MakroEnable.ChangeStatus = True
        Me.key_Button3MakroEnable.Checked = False
        Me.key_Button3MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button3MakroEnable.FalseImage = CType(resources.GetObject("key_Button3MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button3MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button3MakroEnable.Location = New System.Drawing.Point(152, 144)
        Me.key_Button3MakroEnable.Name = "key_Button3MakroEnable"
        Me.key_Button3MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button3MakroEnable.TabIndex = 2013
        Me.key_Button3MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button3MakroEnable.TrueImage = CType(resources.GetObject("key_Button3MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button2SciptLabel
        '
        Me.key_Button2SciptLabel.Location = New System.Drawing.Point(424, 88)
        Me.key_Button2SciptLabel.Name = "key_Button2SciptLabel"
        Me.key_Button2SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button2SciptLabel.TabIndex = 272
        Me.key_Button2SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button2SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button2ScriptEnable
        '
        Me.key_Button2ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button2ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button2ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button2ScriptEnable.ChangeStatus = True
        Me.key_Button2ScriptEnable.Checked = False
        Me.key_Button2ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button2ScriptEnable.FalseImage = CType(resources.GetObject("key_Button2ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button2ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button2ScriptEnable.Location = New System.Drawing.Point(408, 88)
        Me.key_Button2ScriptEnable.Name = "key_Button2ScriptEnable"
        Me.key_Button2ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button2ScriptEnable.TabIndex = 2009
        Me.key_Button2ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button2ScriptEnable.TrueImage = CType(resources.GetObject("key_Button2ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button2ScriptPath
        '
        Me.key_Button2ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button2ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button2ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button2ScriptPath.Digits = 0
        Me.key_Button2ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button2ScriptPath.InputType = MivoTix.NumEditType.Text
        Me.key_Button2ScriptPath.Location = New System.Drawing.Point(520, 64)
        Me.key_Button2ScriptPath.LockEnable = True
        Me.key_Button2ScriptPath.Max = CType(1000, Double)
        Me.key_Button2ScriptPath.MaxLength = 255
        Me.key_Button2ScriptPath.Min = CType(0, Double)
        Me.key_Button2ScriptPath.Name = "key_Button2ScriptPath"
        Me.key_Button2ScriptPath.Size = New System.Drawing.Size(176, 20)
        Me.key_Button2ScriptPath.SkaleFaktor = CType(1, Double)
        Me.key_Button2ScriptPath.SliderAlpha = 70
        Me.key_Button2ScriptPath.SliderColor = System.Drawing.SystemColors.Control
        Me.key_Button2ScriptPath.SliderEnable = False
        Me.key_Button2ScriptPath.TabIndex = 2007
        Me.key_Button2ScriptPath.Text = ""
        Me.key_Button2ScriptPath.Value = CType(100, Double)
        Me.key_Button2ScriptPath.ValueInt = 100
        '
        'key_Button2ScriptSel
        '
        Me.key_Button2ScriptSel.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.key_Button2ScriptSel.Location = New System.Drawing.Point(408, 64)
        Me.key_Button2ScriptSel.Name = "key_Button2ScriptSel"
        Me.key_Button2ScriptSel.Size = New System.Drawing.Size(104, 22)
        Me.key_Button2ScriptSel.TabIndex = 2006
        Me.key_Button2ScriptSel.Text = "Script auswählen"
        '
        'key_Button2MakroLabel
        '
        Me.key_Button2MakroLabel.Location = New System.Drawing.Point(168, 88)
        Me.key_Button2MakroLabel.Name = "key_Button2MakroLabel"
        Me.key_Button2MakroLabel.Size = New System.Drawing.Size(216, 16)
        Me.key_Button2MakroLabel.TabIndex = 268
        Me.key_Button2MakroLabel.Text = "Makro ausführung aktivieren"
        Me.key_Button2MakroLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button2MakroEnable
        '
        Me.key_Button2MakroEnable.BackColor = System.Drawing.Color.White
        Me.key_Button2MakroEnable.BackgroundImage = CType(resources.GetObject("key_Button2MakroEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button2MakroEnable.ChangeStatus = True
        Me.key_Button2MakroEnable.Checked = False
        Me.key_Button2MakroEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button2MakroEnable.FalseImage = CType(resources.GetObject("key_Button2MakroEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button2MakroEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button2MakroEnable.Location = New System.Drawing.Point(152, 88)
        Me.key_Button2MakroEnable.Name = "key_Button2MakroEnable"
        Me.key_Button2MakroEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button2MakroEnable.TabIndex = 2008
        Me.key_Button2MakroEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button2MakroEnable.TrueImage = CType(resources.GetObject("key_Button2MakroEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button1SciptLabel
        '
        Me.key_Button1SciptLabel.Location = New System.Drawing.Point(424, 32)
        Me.key_Button1SciptLabel.Name = "key_Button1SciptLabel"
        Me.key_Button1SciptLabel.Size = New System.Drawing.Size(272, 16)
        Me.key_Button1SciptLabel.TabIndex = 265
        Me.key_Button1SciptLabel.Text = "Script ausführung bei tastendruck aktivieren"
        Me.key_Button1SciptLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'key_Button1ScriptEnable
        '
        Me.key_Button1ScriptEnable.BackColor = System.Drawing.Color.White
        Me.key_Button1ScriptEnable.BackgroundImage = CType(resources.GetObject("key_Button1ScriptEnable.BackgroundImage"), System.Drawing.Image)
        Me.key_Button1ScriptEnable.ChangeStatus = True
        Me.key_Button1ScriptEnable.Checked = False
        Me.key_Button1ScriptEnable.FalseColor = System.Drawing.Color.White
        Me.key_Button1ScriptEnable.FalseImage = CType(resources.GetObject("key_Button1ScriptEnable.FalseImage"), System.Drawing.Image)
        Me.key_Button1ScriptEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.key_Button1ScriptEnable.Location = New System.Drawing.Point(408, 32)
        Me.key_Button1ScriptEnable.Name = "key_Button1ScriptEnable"
        Me.key_Button1ScriptEnable.Size = New System.Drawing.Size(16, 16)
        Me.key_Button1ScriptEnable.TabIndex = 2004
        Me.key_Button1ScriptEnable.TrueColor = System.Drawing.Color.Lime
        Me.key_Button1ScriptEnable.TrueImage = CType(resources.GetObject("key_Button1ScriptEnable.TrueImage"), System.Drawing.Image)
        '
        'key_Button1ScriptPath
        '
        Me.key_Button1ScriptPath.BackColor = System.Drawing.SystemColors.Control
        Me.key_Button1ScriptPath.BackColor1 = System.Drawing.SystemColors.Control
        Me.key_Button1ScriptPath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.key_Button1ScriptPath.Digits = 0
        Me.key_Button1ScriptPath.EditColor = System.Drawing.Color.Wheat
        Me.key_Button1ScriptPath.InputType = MivoTix.NumEditType.Text

    End Sub

#End Region

End Class
