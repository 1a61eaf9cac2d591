Partial Class frm_tubemeter_Rev1
	Inherits System.Windows.Forms.Form
	#Region " Windows-Form-Designer-Generiert "
	Private WithEvents trace_StartTimeSelect As MivoTix.TextBox
	Private WithEvents trace_StartDateSelect As System.Windows.Forms.DateTimePicker
	Private WithEvents trace_LogIntervalLabel As MivoTix.Label
	Private WithEvents trace_LogInterval As MivoTix.TextBox
	Private WithEvents trace_ReadIntervalLabel As MivoTix.Label
	Private WithEvents trace_ReadInterval As MivoTix.TextBox
	Private WithEvents tubemeter_BarMovePercentLabel As MivoTix.Label
	Private WithEvents tubemeter_BarMmLabel As MivoTix.Label
	Private WithEvents tubemeter_BarAvgPercentLabel As MivoTix.Label
	Private WithEvents trace_DeleteLabelDays As MivoTix.Label
	Private WithEvents alarm_SoundAckLabel As MivoTix.Label
	Private WithEvents alarm_SoundAck As System.Windows.Forms.Button
	Private WithEvents alarm_AckDown As System.Windows.Forms.Button
	Private WithEvents xml_ExportEnableLabel As MivoTix.Label
	Private WithEvents xml_ExportEnable As MivoTix.BitButton
	Private WithEvents xml_GroupXmlExport As System.Windows.Forms.GroupBox
	Private WithEvents xml_NowEnable As MivoTix.BitButton
	Private WithEvents xml_NowEnableLabel As MivoTix.Label
	Private WithEvents xml_SelectExportFile As System.Windows.Forms.Button
	Private WithEvents xml_SelectExportFilePath As MivoTix.TextBox
	Private WithEvents xml_Export As System.Windows.Forms.Button
	Private WithEvents xml_FoundDataSets As MivoTix.Label
	#End Region
	Private WithEvents xml_EndDateSelect As System.Windows.Forms.DateTimePicker
	Private WithEvents xml_EndTimeSelect As MivoTix.TextBox
	Private WithEvents xml_StartDateSelect As System.Windows.Forms.DateTimePicker
	Private WithEvents xml_StartTimeSelect As MivoTix.TextBox
	Private WithEvents xml_EndLabel As MivoTix.Label
	Private WithEvents xml_StartLabel As MivoTix.Label
	Private WithEvents xml_GroupDataExport As System.Windows.Forms.GroupBox
	Private WithEvents xml_ExportFilePath As MivoTix.TextBox
	Private WithEvents xml_ExportSelectFile As System.Windows.Forms.Button
	Private WithEvents xml_ExportTime As MivoTix.TextBox
	Private WithEvents xml_ExportTimeLabel As MivoTix.Label
End Class
