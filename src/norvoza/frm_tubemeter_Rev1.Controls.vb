' Declares the tube meter form's controls as private WithEvents fields, grouped by name prefix
' into trace, tubemeter, alarm and display sets, each set placed near a GroupBox field. Because
' the class is Partial, these fields merge with every other declaration of frm_tubemeter_Rev1 into
' one form type. Option Strict Off permits late binding and implicit narrowing conversions across
' the class, while Option Explicit On still requires every variable to be declared.
Option Strict Off
Option Explicit On
Imports VB = Microsoft.VisualBasic
Imports ADODB
Imports Microsoft.VisualBasic.Compatibility
Imports System.Resources
Imports System.Drawing.Printing
Imports System.Windows.Forms

Partial Public Class frm_tubemeter_Rev1
	Inherits System.Windows.Forms.Form
	#Region "Windows-Form"
	''' <summary>
	''' WithEvents binds any Handles clause naming a field to whichever control the field currently
	''' holds, so assigning a new control to a field moves its handlers with it.
	''' </summary>
	Private WithEvents trace_Group1 As System.Windows.Forms.GroupBox
	Private WithEvents trace_Refresh As System.Windows.Forms.Button
	Private WithEvents trace_Delete As System.Windows.Forms.Button
	Private WithEvents trace_DeleteLabel As MivoTix.Label
	Private WithEvents trace_DeleteTime As MivoTix.TextBox
	Private WithEvents trace_NowEnable As MivoTix.BitButton
	Private WithEvents trace_NowEnableLabel As MivoTix.Label
	Private WithEvents trace_EndLabel As MivoTix.Label
	Private WithEvents trace_EndTimeSelect As MivoTix.TextBox
	''' <summary>
	''' The end point is split across two fields of different types: a DateTimePicker here and a
	''' MivoTix.TextBox just above.
	''' </summary>
	Private WithEvents trace_EndDateSelect As System.Windows.Forms.DateTimePicker
	Private WithEvents trace_LogEnable As MivoTix.BitButton
	Private WithEvents trace_LogEnableLabel As MivoTix.Label
	''' <summary>
	''' Only this field uses a control type from the C1 chart library; the rest are Windows Forms or
	''' MivoTix types.
	''' </summary>
	Private WithEvents trace_Chart1 As C1.Win.C1Chart.C1Chart
	Private WithEvents tubemeter_TubmeterGroup As System.Windows.Forms.GroupBox
	Private WithEvents tubemeter_LedBlink As MivoTix.BitButton
	''' <summary>
	''' Spelled tubmeter_ rather than tubemeter_, so any Handles clause or code reference must use
	''' this exact spelling.
	''' </summary>
	Private WithEvents tubmeter_LedBlinkLabel As MivoTix.Label
	Private WithEvents tubemeter_BarLevelmm As MivoTix.BarGraph
	Private WithEvents tubemeter_BarLevelmmValue As MivoTix.Label
	Private WithEvents tubemeter_BarLevelPercentAvg As MivoTix.BarGraph
	Private WithEvents tubemeter_BarLevelPercentValueAvg As MivoTix.Label
	Private WithEvents tubemeter_BarMove As MivoTix.BarGraph
	Private WithEvents tubemeter_BarMoveLabel As MivoTix.Label
	Private WithEvents alarm_LevelGroup As System.Windows.Forms.GroupBox
	Private WithEvents alarm_LevelLabel As MivoTix.Label
	Private WithEvents alarm_LevelBar As MivoTix.BarGraph
	Private WithEvents alarm_LevelValue As MivoTix.Label
	Private WithEvents alarm_groupSound As System.Windows.Forms.GroupBox
	Private WithEvents alarm_SoundLoop As MivoTix.BitButton
	Private WithEvents alarm_SoundLoopLabel As MivoTix.Label
	Private WithEvents alarm_SoundActivate As MivoTix.BitButton
	Private WithEvents alarm_SoundActivateLabel As MivoTix.Label
	Private WithEvents alarm_SelectSound As System.Windows.Forms.Button
	Private WithEvents alarm_AlarmLevelLabel As MivoTix.Label
	Private WithEvents alarm_AlarmLevel As MivoTix.TextBox
	Private WithEvents alarm_SoundPath As MivoTix.TextBox
	Private WithEvents alarm_GroupSwitch As System.Windows.Forms.GroupBox
	Private WithEvents alarm_DownDeactivateLabel As MivoTix.Label
	Private WithEvents alarm_DownDeactivate As MivoTix.TextBox
	Private WithEvents alarm_PcDownTimeLabel As MivoTix.Label
	Private WithEvents alarm_PcDownTime As MivoTix.TextBox
	''' <summary>
	''' The five BitButton fields from here through alarm_ChkSleep each have a matching Label field,
	''' though the labels are declared in a different order from their buttons.
	''' </summary>
	Private WithEvents alarm_ChkRestart As MivoTix.BitButton
	Private WithEvents alarm_ChkStandby As MivoTix.BitButton
	Private WithEvents alarm_ChkStandbyLabel As MivoTix.Label
	Private WithEvents alarm_ChkPcOff As MivoTix.BitButton
	Private WithEvents alarm_ChkPcOffLabel As MivoTix.Label
	Private WithEvents alarm_ChkDoNothing As MivoTix.BitButton
	Private WithEvents alarm_ChkDoNothingLabel As MivoTix.Label
	Private WithEvents alarm_ChkSleep As MivoTix.BitButton
	Private WithEvents alarm_ChkSleepLabel As MivoTix.Label
	Private WithEvents alarm_ChkRestartLabel As MivoTix.Label
	''' <summary>
	''' The about group pairs six value Labels with caption Labels: Flash, Date, Serial, Hardware,
	''' Os and Firmware.
	''' </summary>
	Private WithEvents tubemeter_GroupAbout As System.Windows.Forms.GroupBox
	Private WithEvents disp_TmFlash As MivoTix.Label
	Private WithEvents disp_TmFlashLabel As MivoTix.Label
	Private WithEvents disp_TmDate As MivoTix.Label
	Private WithEvents disp_TmDateLabel As MivoTix.Label
	Private WithEvents disp_TmSerial As MivoTix.Label
	Private WithEvents disp_TmSerialLabel As MivoTix.Label
	Private WithEvents disp_TmHardware As MivoTix.Label
	Private WithEvents disp_TmHardwareLabel As MivoTix.Label
	Private WithEvents disp_TmOs As MivoTix.Label
	Private WithEvents disp_TmOsLabel As MivoTix.Label
	Private WithEvents disp_TmFirmware As MivoTix.Label
	Private WithEvents disp_TmFirmwareLabel As MivoTix.Label
	''' <summary>
	''' These two trace labels are declared after the about group, which has no effect because field
	''' order does not set layout or tab order.
	''' </summary>
	Private WithEvents trace_FoundDataSets As MivoTix.Label
	Private WithEvents trace_StartLabel As MivoTix.Label
#End Region
	
End Class
