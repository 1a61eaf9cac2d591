Option Strict Off
Option Explicit On

Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponentPart5()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_multiswitch_Rev141))
        '
        'aquastream_Bar1
        '
        Me.aquastream_Bar1.SkaleWidth = 10
        Me.aquastream_Bar1.SkaleZoomBeginnPos = 12
        Me.aquastream_Bar1.SkaleZoomBeginnValue = 200
        Me.aquastream_Bar1.SkaleZoomEnable = False
        Me.aquastream_Bar1.SkaleZoomEndPos = 70
        Me.aquastream_Bar1.SkaleZoomEndValue = 550
        Me.aquastream_Bar1.Step = 10
        Me.aquastream_Bar1.Style = MivoTix.BarGraph.Styles.Horizontal_Oben
        Me.aquastream_Bar1.TabIndex = 161
        Me.aquastream_Bar1.TextEnable = True
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource8"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource9"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource10"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource11"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource12"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource13"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource14"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextListe.Add(CType(resources.GetObject("resource15"), MivoTix.BarGraph.Beschriftung))
        Me.aquastream_Bar1.TextWidth = 45
        Me.aquastream_Bar1.Value = 47
        '
        'aquastrem_Status1
        '
        Me.aquastrem_Status1.BackColor = System.Drawing.SystemColors.Control
        Me.aquastrem_Status1.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastrem_Status1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastrem_Status1.Digits = 0
        Me.aquastrem_Status1.EditColor = System.Drawing.Color.Wheat
        Me.aquastrem_Status1.InputType = MivoTix.NumEditType.Zahl_Ganz
        Me.aquastrem_Status1.Location = New System.Drawing.Point(16, 224)
        Me.aquastrem_Status1.LockEnable = False
        Me.aquastrem_Status1.Max = 1000.0R
        Me.aquastrem_Status1.MaxLength = 100
        Me.aquastrem_Status1.Min = 0.0R
        Me.aquastrem_Status1.Name = "aquastrem_Status1"
        Me.aquastrem_Status1.Size = New System.Drawing.Size(232, 20)
        Me.aquastrem_Status1.SkaleFaktor = 1.0R
        Me.aquastrem_Status1.SliderAlpha = 70
        Me.aquastrem_Status1.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastrem_Status1.SliderEnable = False
        Me.aquastrem_Status1.TabIndex = 160
        Me.aquastrem_Status1.Text = ""
        Me.aquastrem_Status1.Value = 100.0R
        Me.aquastrem_Status1.ValueInt = 100
        '
        'aquastream_PowerLabel1
        '
        Me.aquastream_PowerLabel1.Location = New System.Drawing.Point(16, 200)
        Me.aquastream_PowerLabel1.Name = "aquastream_PowerLabel1"
        Me.aquastream_PowerLabel1.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_PowerLabel1.TabIndex = 157
        Me.aquastream_PowerLabel1.Text = "Leistung"
        Me.aquastream_PowerLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Leistung1
        '
        Me.aquastream_Leistung1.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Leistung1.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Leistung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Leistung1.Digits = 0
        Me.aquastream_Leistung1.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Leistung1.InputType = MivoTix.NumEditType.Zahl_Ganz
        Me.aquastream_Leistung1.Location = New System.Drawing.Point(160, 200)
        Me.aquastream_Leistung1.LockEnable = False
        Me.aquastream_Leistung1.Max = 1000.0R
        Me.aquastream_Leistung1.MaxLength = 100
        Me.aquastream_Leistung1.Min = 0.0R
        Me.aquastream_Leistung1.Name = "aquastream_Leistung1"
        Me.aquastream_Leistung1.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Leistung1.SkaleFaktor = 1.0R
        Me.aquastream_Leistung1.SliderAlpha = 70
        Me.aquastream_Leistung1.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Leistung1.SliderEnable = False
        Me.aquastream_Leistung1.TabIndex = 156
        Me.aquastream_Leistung1.Text = ""
        Me.aquastream_Leistung1.Value = 100.0R
        Me.aquastream_Leistung1.ValueInt = 100
        '
        'aquastream_CurrentLabel1
        '
        Me.aquastream_CurrentLabel1.Location = New System.Drawing.Point(16, 176)
        Me.aquastream_CurrentLabel1.Name = "aquastream_CurrentLabel1"
        Me.aquastream_CurrentLabel1.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_CurrentLabel1.TabIndex = 155
        Me.aquastream_CurrentLabel1.Text = "Stromaufnahme"
        Me.aquastream_CurrentLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Strom1
        '
        Me.aquastream_Strom1.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Strom1.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Strom1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Strom1.Digits = 0
        Me.aquastream_Strom1.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Strom1.InputType = MivoTix.NumEditType.Zahl_Ganz
        Me.aquastream_Strom1.Location = New System.Drawing.Point(160, 176)
        Me.aquastream_Strom1.LockEnable = False
        Me.aquastream_Strom1.Max = 1000.0R
        Me.aquastream_Strom1.MaxLength = 100
        Me.aquastream_Strom1.Min = 0.0R
        Me.aquastream_Strom1.Name = "aquastream_Strom1"
        Me.aquastream_Strom1.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Strom1.SkaleFaktor = 1.0R
        Me.aquastream_Strom1.SliderAlpha = 70
        Me.aquastream_Strom1.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Strom1.SliderEnable = False
        Me.aquastream_Strom1.TabIndex = 154
        Me.aquastream_Strom1.Text = ""
        Me.aquastream_Strom1.Value = 100.0R
        Me.aquastream_Strom1.ValueInt = 100
        '
        'aquastream_VoltageLabel1
        '
        Me.aquastream_VoltageLabel1.Location = New System.Drawing.Point(16, 152)
        Me.aquastream_VoltageLabel1.Name = "aquastream_VoltageLabel1"
        Me.aquastream_VoltageLabel1.Size = New System.Drawing.Size(136, 20)
        Me.aquastream_VoltageLabel1.TabIndex = 153
        Me.aquastream_VoltageLabel1.Text = "Spannung"
        Me.aquastream_VoltageLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Spannung1
        '
        Me.aquastream_Spannung1.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Spannung1.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Spannung1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Spannung1.Digits = 0
        Me.aquastream_Spannung1.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Spannung1.InputType = MivoTix.NumEditType.Zahl_Ganz
        Me.aquastream_Spannung1.Location = New System.Drawing.Point(160, 152)
        Me.aquastream_Spannung1.LockEnable = False
        Me.aquastream_Spannung1.Max = 1000.0R
        Me.aquastream_Spannung1.MaxLength = 100
        Me.aquastream_Spannung1.Min = 0.0R
        Me.aquastream_Spannung1.Name = "aquastream_Spannung1"
        Me.aquastream_Spannung1.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Spannung1.SkaleFaktor = 1.0R
        Me.aquastream_Spannung1.SliderAlpha = 70
        Me.aquastream_Spannung1.SliderColor = System.Drawing.SystemColors.Control
        Me.aquastream_Spannung1.SliderEnable = False
        Me.aquastream_Spannung1.TabIndex = 152
        Me.aquastream_Spannung1.Text = ""
        Me.aquastream_Spannung1.Value = 100.0R
        Me.aquastream_Spannung1.ValueInt = 100
        '
        'aquastream_StandardfreqLabel1
        '
        Me.aquastream_StandardfreqLabel1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.aquastream_StandardfreqLabel1.Location = New System.Drawing.Point(16, 48)
        Me.aquastream_StandardfreqLabel1.Name = "aquastream_StandardfreqLabel1"
        Me.aquastream_StandardfreqLabel1.Size = New System.Drawing.Size(232, 20)
        Me.aquastream_StandardfreqLabel1.TabIndex = 4001
        Me.aquastream_StandardfreqLabel1.Text = "Setzen"
        '
        'aquastream_FreqLabel1
        '
        Me.aquastream_FreqLabel1.Location = New System.Drawing.Point(16, 24)
        Me.aquastream_FreqLabel1.Name = "aquastream_FreqLabel1"
        Me.aquastream_FreqLabel1.Size = New System.Drawing.Size(144, 20)
        Me.aquastream_FreqLabel1.TabIndex = 147
        Me.aquastream_FreqLabel1.Text = "Frequenz"
        Me.aquastream_FreqLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'aquastream_Freq1
        '
        Me.aquastream_Freq1.BackColor = System.Drawing.SystemColors.Control
        Me.aquastream_Freq1.BackColor1 = System.Drawing.SystemColors.Control
        Me.aquastream_Freq1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.aquastream_Freq1.Digits = 0
        Me.aquastream_Freq1.EditColor = System.Drawing.Color.Wheat
        Me.aquastream_Freq1.InputType = MivoTix.NumEditType.Zahl_Normal
        Me.aquastream_Freq1.Location = New System.Drawing.Point(160, 24)
        Me.aquastream_Freq1.LockEnable = True
        Me.aquastream_Freq1.Max = 74.0R
        Me.aquastream_Freq1.MaxLength = 2
        Me.aquastream_Freq1.Min = 42.0R
        Me.aquastream_Freq1.Name = "aquastream_Freq1"
        Me.aquastream_Freq1.Size = New System.Drawing.Size(88, 20)
        Me.aquastream_Freq1.SkaleFaktor = 1.0R
        Me.aquastream_Freq1.SliderAlpha = 60
        Me.aquastream_Freq1.SliderColor = System.Drawing.Color.Gray
        Me.aquastream_Freq1.SliderEnable = True
        Me.aquastream_Freq1.TabIndex = 4000
        Me.aquastream_Freq1.Text = "47"
        Me.aquastream_Freq1.Value = 47.0R
        Me.aquastream_Freq1.ValueInt = 47
        '
        'frm_multiswitch_Rev141
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(722, 569)
        Me.Controls.Add(Me.DocumentContainer)
        Me.Controls.Add(Me.MenuBar1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_multiswitch_Rev141"
        Me.Text = "multiswitch"
        Me.dc_Out.ResumeLayout(False)
        Me.rel_GroupRelais.ResumeLayout(False)
        Me.amp_GroupBit.ResumeLayout(False)
        Me.amp_PwmGroup.ResumeLayout(False)
        Me.led_GroupBit.ResumeLayout(False)
        Me.led_PwmGroup.ResumeLayout(False)
        Me.DocumentContainer.ResumeLayout(False)
        Me.dc_Macro.ResumeLayout(False)
        Me.mac_GroupPlay.ResumeLayout(False)
        Me.mak_GroupRecordMacro.ResumeLayout(False)
        Me.dc_Script.ResumeLayout(False)
        Me.scr_GroupScript.ResumeLayout(False)
        Me.dc_key.ResumeLayout(False)
        Me.dc_Settings.ResumeLayout(False)
        Me.set_GroupUsb.ResumeLayout(False)
        Me.set_Jumper.ResumeLayout(False)
        Me.set_GroupAbout.ResumeLayout(False)
        Me.dc_aquastream.ResumeLayout(False)
        Me.aquastream_As2Group.ResumeLayout(False)
        Me.aquastream_As1Group.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
