Partial Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Dim WithEvents key_Button2ScriptSel As System.Windows.Forms.Button

    Dim WithEvents key_Button1SciptLabel As MivoTix.Label
    Dim WithEvents key_Button1ScriptEnable As MivoTix.BitButton
    Dim WithEvents key_Button1ScriptPath As MivoTix.TextBox
    Dim WithEvents key_Button1ScriptSel As System.Windows.Forms.Button

    Dim WithEvents mac_GroupPlay As System.Windows.Forms.GroupBox

    Dim WithEvents mac_MacroDelete As System.Windows.Forms.Button
    Dim WithEvents mac_MacroListBox As System.Windows.Forms.ListBox

    Dim WithEvents mac_PlayMacronameLabel As MivoTix.Label
    Dim WithEvents mac_PlayMacro As System.Windows.Forms.Button

    Dim WithEvents mac_Step As MivoTix.Label
    Dim WithEvents mac_StepLabel As MivoTix.Label
    Dim WithEvents mac_PlayTimeLabel As MivoTix.Label
    Dim WithEvents mac_PlayTime As MivoTix.TextBox

    Dim WithEvents mac_MacroNameLabel As MivoTix.Label
    Dim WithEvents mac_MacroName As MivoTix.TextBox
    Dim WithEvents mac_SaveMacro As System.Windows.Forms.Button

    Dim WithEvents mac_PlayMacroName As MivoTix.TextBox
    Dim WithEvents scr_StopScript As System.Windows.Forms.Button
    Dim WithEvents key_AbortScript As System.Windows.Forms.Button

#End Region

    Friend WithEvents dc_aquastream As TD.SandDock.DockControl
    Friend WithEvents aquastream_As2Group As System.Windows.Forms.GroupBox
    Friend WithEvents aquastream_FwLabel2 As MivoTix.Label
    Friend WithEvents aquastream_Fw2 As MivoTix.TextBox
    Friend WithEvents aquastream_Bar2 As MivoTix.BarGraph
    Friend WithEvents aquastrem_Status2 As MivoTix.TextBox
    Friend WithEvents aquastream_PowerLabel2 As MivoTix.Label
    Friend WithEvents aquastream_Leistung2 As MivoTix.TextBox
    Friend WithEvents aquastream_CurrentLabel2 As MivoTix.Label
    Friend WithEvents aquastream_Strom2 As MivoTix.TextBox
    Friend WithEvents aquastream_VoltageLabel2 As MivoTix.Label
    Friend WithEvents aquastream_Spannung2 As MivoTix.TextBox
    Friend WithEvents aquastream_StandardfreqLabel2 As System.Windows.Forms.Button
    Friend WithEvents aquastream_FreqLabel2 As MivoTix.Label
    Friend WithEvents aquastream_Freq2 As MivoTix.TextBox

    Friend WithEvents aquastream_As1Group As System.Windows.Forms.GroupBox
    Friend WithEvents aquastream_FwLabel1 As MivoTix.Label
    Friend WithEvents aquastream_Fw1 As MivoTix.TextBox
    Friend WithEvents aquastream_Bar1 As MivoTix.BarGraph
    Friend WithEvents aquastrem_Status1 As MivoTix.TextBox
    Friend WithEvents aquastream_PowerLabel1 As MivoTix.Label
    Friend WithEvents aquastream_Leistung1 As MivoTix.TextBox
    Friend WithEvents aquastream_CurrentLabel1 As MivoTix.Label
    Friend WithEvents aquastream_Strom1 As MivoTix.TextBox
    Friend WithEvents aquastream_VoltageLabel1 As MivoTix.Label
    Friend WithEvents aquastream_Spannung1 As MivoTix.TextBox
    Friend WithEvents aquastream_StandardfreqLabel1 As System.Windows.Forms.Button
    Friend WithEvents aquastream_FreqLabel1 As MivoTix.Label
    Friend WithEvents aquastream_Freq1 As MivoTix.TextBox

    Friend WithEvents aquastream_DeaerLabel1 As System.Windows.Forms.Button
    Friend WithEvents aquastream_DeaerLabel2 As System.Windows.Forms.Button

End Class
