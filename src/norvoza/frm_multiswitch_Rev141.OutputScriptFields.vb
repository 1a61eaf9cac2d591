' Declares, as part of the form class, the controls for several areas of the window: LED output
' and PWM fields, a script editor with load, save, start and autostart controls, eight bit buttons
' and eight PWM text boxes with their labels, a relay on/off switch and a macro-recording group
' box. Every control is a WithEvents field, so its events reach any method of the class declared
' with a matching Handles clause. The imports make ADODB, socket and translation types available
' to this part of the class.
Imports ADODB
Imports System.Net.Sockets
Imports myTranslationClasses

Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Because these fields are WithEvents, assigning a new control moves any Handles-bound
    ''' handlers to it, and setting a field to Nothing detaches them; code elsewhere that swaps a
    ''' control should keep this in mind.
    ''' </summary>
    Private WithEvents led_Pwm3 As MivoTix.TextBox
    Private WithEvents led_Pwm2 As MivoTix.TextBox
    Private WithEvents led_Pwm1 As MivoTix.TextBox
    Private WithEvents led_Out8Label As MivoTix.Label
    Private WithEvents led_Out7Label As MivoTix.Label
    Private WithEvents led_Out6Label As MivoTix.Label
    Private WithEvents led_Out5Label As MivoTix.Label
    Private WithEvents led_Out4Label As MivoTix.Label
    Private WithEvents led_Out3Label As MivoTix.Label
    Private WithEvents led_Out2Label As MivoTix.Label
    Private WithEvents led_Out1Label As MivoTix.Label
    Private WithEvents led_Pwm8Label As MivoTix.Label
    Private WithEvents led_Pwm7Label As MivoTix.Label
    Private WithEvents led_Pwm6Label As MivoTix.Label
    Private WithEvents led_Pwm5Label As MivoTix.Label
    Private WithEvents led_Pwm4Label As MivoTix.Label
    Private WithEvents led_Pwm3Label As MivoTix.Label
    Private WithEvents led_Pwm2Label As MivoTix.Label
    Private WithEvents led_Pwm1Label As MivoTix.Label
    ''' <summary>
    ''' The script area pairs a path text box and a rich text box for the script body with buttons
    ''' for loading, saving and starting, all held in one group box.
    ''' </summary>
    Private WithEvents scr_GroupScript As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The autostart toggle is a MivoTix bit button with its own label, separate from the start
    ''' button that follows.
    ''' </summary>
    Private WithEvents scr_AutostartScipt As MivoTix.BitButton
    Private WithEvents scr_AutostartScriptLabel As MivoTix.Label
    Private WithEvents scr_StartScript As System.Windows.Forms.Button
    Private WithEvents scr_SaveScript As System.Windows.Forms.Button
    Private WithEvents scr_LoadScript As System.Windows.Forms.Button
    Private WithEvents scr_ScriptPath As MivoTix.TextBox
    Private WithEvents scr_ScriptBox As System.Windows.Forms.RichTextBox
    ''' <summary>
    ''' The amp_ controls come in parallel sets numbered 1 to 8: bit buttons Out1 to Out8, PWM text
    ''' boxes Pwm1 to Pwm8, and a label for each.
    ''' </summary>
    Private WithEvents amp_GroupBit As System.Windows.Forms.GroupBox
    Private WithEvents amp_Out8 As MivoTix.BitButton
    Private WithEvents amp_Out7 As MivoTix.BitButton
    Private WithEvents amp_Out6 As MivoTix.BitButton
    Private WithEvents amp_Out5 As MivoTix.BitButton
    Private WithEvents amp_Out4 As MivoTix.BitButton
    Private WithEvents amp_Out3 As MivoTix.BitButton
    Private WithEvents amp_Out2 As MivoTix.BitButton
    Private WithEvents amp_Out1 As MivoTix.BitButton
    Private WithEvents amp_PwmGroup As System.Windows.Forms.GroupBox
    Private WithEvents amp_Pwm8 As MivoTix.TextBox
    Private WithEvents amp_Pwm7 As MivoTix.TextBox
    Private WithEvents amp_Pwm6 As MivoTix.TextBox
    Private WithEvents amp_Pwm5 As MivoTix.TextBox
    Private WithEvents amp_Pwm4 As MivoTix.TextBox
    Private WithEvents amp_Pwm3 As MivoTix.TextBox
    Private WithEvents amp_Pwm2 As MivoTix.TextBox
    Private WithEvents amp_Pwm1 As MivoTix.TextBox
    Private WithEvents amp_Out8Label As MivoTix.Label
    Private WithEvents amp_Out7Label As MivoTix.Label
    Private WithEvents amp_Out6Label As MivoTix.Label
    Private WithEvents amp_Out5Label As MivoTix.Label
    Private WithEvents amp_Out4Label As MivoTix.Label
    Private WithEvents amp_Out3Label As MivoTix.Label
    Private WithEvents amp_Out2Label As MivoTix.Label
    Private WithEvents amp_Out1Label As MivoTix.Label
    Private WithEvents amp_Pwm8Label As MivoTix.Label
    Private WithEvents amp_Pwm7Label As MivoTix.Label
    Private WithEvents amp_Pwm6Label As MivoTix.Label
    Private WithEvents amp_Pwm5Label As MivoTix.Label
    Private WithEvents amp_Pwm4Label As MivoTix.Label
    Private WithEvents amp_Pwm3Label As MivoTix.Label
    Private WithEvents amp_Pwm2Label As MivoTix.Label
    Private WithEvents amp_Pwm1Label As MivoTix.Label
    ''' <summary>
    ''' The relay area holds a single bit button and its label inside one group box.
    ''' </summary>
    Private WithEvents rel_GroupRelais As System.Windows.Forms.GroupBox
    Private WithEvents rel_OnOff As MivoTix.BitButton
    Private WithEvents rel_OnOffLabel As MivoTix.Label
    Private WithEvents mak_GroupRecordMacro As System.Windows.Forms.GroupBox
End Class
