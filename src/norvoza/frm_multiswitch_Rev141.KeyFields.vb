' Declares, as form fields, the controls for eight numbered key buttons, grouped first by role: a
' label, the button itself, an enable toggle and a selection combo box for each number. Per-button
' script controls follow, grouped by button: a label, an enable toggle, a path box and a selection
' button. Every field is declared WithEvents, so a method with a Handles clause on a field is
' attached when a control is assigned to it and detached when it is replaced. Each field holds
' Nothing until a control is assigned. Option Strict Off allows late binding and implicit
' narrowing conversions in this part of the class.
Option Strict Off
Option Explicit On

Partial Public Class frm_multiswitch_Rev141
	Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Within each role group the numbers run from 8 down to 1. The number ties fields across
    ''' groups: key_Button3MakroLabel, key_Button3MakroEnable and key_Button3MakroSelect all belong
    ''' with key_Button3.
    ''' </summary>
    Private WithEvents key_Button8MakroLabel As MivoTix.Label
    Private WithEvents key_Button7MakroLabel As MivoTix.Label
    Private WithEvents key_Button6MakroLabel As MivoTix.Label
    Private WithEvents key_Button5MakroLabel As MivoTix.Label
    Private WithEvents key_Button4MakroLabel As MivoTix.Label
    Private WithEvents key_Button3MakroLabel As MivoTix.Label
    Private WithEvents key_Button2MakroLabel As MivoTix.Label
    Private WithEvents key_Button1MakroLabel As MivoTix.Label
    ''' <summary>
    ''' These are standard WinForms buttons, so a handler such as Handles key_Button1.Click attaches
    ''' directly to them.
    ''' </summary>
    Private WithEvents key_Button8 As System.Windows.Forms.Button
    Private WithEvents key_Button7 As System.Windows.Forms.Button
    Private WithEvents key_Button6 As System.Windows.Forms.Button
    Private WithEvents key_Button5 As System.Windows.Forms.Button
    Private WithEvents key_Button4 As System.Windows.Forms.Button
    Private WithEvents key_Button3 As System.Windows.Forms.Button
    Private WithEvents key_Button2 As System.Windows.Forms.Button
    Private WithEvents key_Button1 As System.Windows.Forms.Button
    Private WithEvents key_Button8MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button7MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button6MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button5MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button4MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button3MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button2MakroEnable As MivoTix.BitButton
    Private WithEvents key_Button1MakroEnable As MivoTix.BitButton
    ''' <summary>
    ''' These combo boxes use the TD.SandBar FlatComboBox type, not the WinForms ComboBox, so their
    ''' members and events are those of that type.
    ''' </summary>
    Private WithEvents key_Button8MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button7MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button6MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button5MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button4MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button3MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button2MakroSelect As TD.SandBar.FlatComboBox
    Private WithEvents key_Button1MakroSelect As TD.SandBar.FlatComboBox
    ''' <summary>
    ''' From here on, fields are grouped per key button in the order label, enable toggle, path box
    ''' and selection button. The label names keep the spelling Scipt, so any reference must use
    ''' that spelling as written.
    ''' </summary>
    Private WithEvents key_Button8SciptLabel As MivoTix.Label
    Private WithEvents key_Button8ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button8ScriptPath As MivoTix.TextBox
    Private WithEvents key_Button8ScriptSel As System.Windows.Forms.Button
    Private WithEvents key_Button7SciptLabel As MivoTix.Label
    Private WithEvents key_Button7ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button7ScriptPath As MivoTix.TextBox
    Private WithEvents key_Button7ScriptSel As System.Windows.Forms.Button
    Private WithEvents key_Button6SciptLabel As MivoTix.Label
    Private WithEvents key_Button6ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button6ScriptPath As MivoTix.TextBox
    Private WithEvents key_Button6ScriptSel As System.Windows.Forms.Button
    Private WithEvents key_Button5SciptLabel As MivoTix.Label
    Private WithEvents key_Button5ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button5ScriptPath As MivoTix.TextBox
    Private WithEvents key_Button5ScriptSel As System.Windows.Forms.Button
    Private WithEvents key_Button4SciptLabel As MivoTix.Label
    Private WithEvents key_Button4ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button4ScriptPath As MivoTix.TextBox
    Private WithEvents key_Button4ScriptSel As System.Windows.Forms.Button
    Private WithEvents key_Button3SciptLabel As MivoTix.Label
    Private WithEvents key_Button3ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button3ScriptPath As MivoTix.TextBox
    Private WithEvents key_Button3ScriptSel As System.Windows.Forms.Button
    ''' <summary>
    ''' Key button 2's script fields follow the same per-button order as those of buttons 3 to 8.
    ''' </summary>
    Private WithEvents key_Button2SciptLabel As MivoTix.Label
    Private WithEvents key_Button2ScriptEnable As MivoTix.BitButton
    Private WithEvents key_Button2ScriptPath As MivoTix.TextBox
End Class
