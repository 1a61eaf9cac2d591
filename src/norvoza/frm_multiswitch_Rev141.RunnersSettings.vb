' Runs user scripts and stored macros against the multiswitch device on worker threads. It also
' pairs the per-key macro and script check boxes, saves and restores per-device settings, applies
' skin colors and binds F1 help. The caller fills in the script and macro runner objects (HID
' control, device number, data), and GetThread returns a thread the caller must start. Settings
' are serialized to an XML string and stored with the device's read string under its device ID.
' Loading reverses this, then rewrites the device's base configuration and may autostart a script.
' The skin file is read, written back, and its colors applied to controls matched by exact type.
#Region " Imports "

Imports MyUSB
Imports myTranslationClasses.multiswitch_Rev141
Imports myTranslationClasses
Imports System.IO
Imports System.Text
Imports System.Runtime.InteropServices
Imports MivoTix.Compiler

#End Region

Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

#Region " Class Definition "

    ''' <summary>
    ''' Runs a user script on a thread of its own. The compiled method is kept in compiledScript, so
    ''' later runs of the same instance reuse it unless ChangeSourceCode is set.
    ''' </summary>
    Private Class ScriptRunClass
        ''' <summary>
        ''' HID connection used by Invoke; the script receives it as its third argument so it can
        ''' talk to the device itself.
        ''' </summary>
        Public HIDControl As HidControl
        ''' <summary>
        ''' Device index handed to the script as its fourth argument.
        ''' </summary>
        Public HIDDeviceNumber As Integer
        ''' <summary>
        ''' Full script text, including the two leading characters and the language tag, compiled
        ''' as-is with StartScript as the entry point.
        ''' </summary>
        Public SourceCode As String
        ''' <summary>
        ''' When True, the cached compiled method is dropped at the start of the next run so the
        ''' current SourceCode is compiled again.
        ''' </summary>
        Public ChangeSourceCode As Boolean
        ''' <summary>
        ''' Serialized device data, parsed into a new structure on every run so each script starts
        ''' from its own copy.
        ''' </summary>
        Public ReadString As String
        ''' <summary>
        ''' Shared data object passed to the script; its ReadLock flag is cleared when the script
        ''' ends or throws.
        ''' </summary>
        Public ReadData As multiswitch_Rev141
        ''' <summary>
        ''' Cache that survives between runs of the same instance, so a script is compiled once and
        ''' invoked many times.
        ''' </summary>
        Private compiledScript As MethodResults = Nothing

        ''' <summary>
        ''' Only creates the thread; the caller sets the fields first and then calls Start on the
        ''' returned thread.
        ''' </summary>
        Public Function GetThread() As Threading.Thread

            Return New Threading.Thread(New Threading.ThreadStart(AddressOf Me.ScriptFunction))

        End Function


        Private Sub ScriptFunction()
            Script()
        End Sub

        Private Sub Script()

            ' Clearing the cache here forces the compile branch below; without ChangeSourceCode an
            ' edited SourceCode would be ignored in favor of the old compiled method.
            If Me.ChangeSourceCode Then
                Me.compiledScript = Nothing
            End If

            If Me.compiledScript Is Nothing Then

                ' Get the parameter input
                Dim source As StringBuilder = New StringBuilder()

                source.Append(SourceCode)

                ' Use the IParameters interface to get the parameters quickly and properly
                Dim language As String

                ' Length of the tag, "[VB]" and "[C#]" both being four characters.
                Dim strLenght As Integer = 4

                ' The language tag is read from characters 2 to 5, so SourceCode must start with
                ' two characters followed by "[VB]" or "[C#]". A shorter source (an empty box, a
                ' missing key script) has no tag and runs nothing, as an unknown tag.
                language = Mid(source.ToString, 3, strLenght)
  
                Try
                    Select Case language
                        Case "[VB]"
                            Dim vbcp As Microsoft.VisualBasic.VBCodeProvider = New Microsoft.VisualBasic.VBCodeProvider()
                            Dim vbComp As System.CodeDom.Compiler.ICodeCompiler = vbcp.CreateCompiler

                            ' Compiles the source and looks up StartScript, keeping the resulting
                            ' method in the cache for later runs.
                            Me.compiledScript = mivotix.compiler.Eval.CreateVirtualMethod(vbComp, source.ToString, "StartScript", New mivotix.compiler.VBLanguage, False, New String() {})

                        Case "[C#]"
                            Dim cscp As Microsoft.CSharp.CSharpCodeProvider = New Microsoft.CSharp.CSharpCodeProvider()
                            Dim csComp As System.CodeDom.Compiler.ICodeCompiler = cscp.CreateCompiler()

                            Me.compiledScript = mivotix.compiler.Eval.CreateVirtualMethod(csComp, source.ToString, "StartScript", New mivotix.compiler.CSharpLanguage, False, New String() {})

                        ' An unknown tag compiles nothing and runs nothing, and compiledScript
                        ' stays Nothing.
                        Case Else
                            Return

                    End Select
                Catch ex As mivotix.compiler.CompilationException
                    ' Compile errors are shown to the user and the run ends without invoking
                    ' anything.
                    MessageBox.Show(("Compilation Errors: " + Environment.NewLine + ex.ToString()))
                    Return
                End Try

            End If


            Try
                Dim scriptResult As String
                Dim newMultiswitchData As New multiswitch_Rev141

                ' A fresh structure is built from ReadString so changes made by the script do not
                ' touch the caller's copy of that string's data.
                newMultiswitchData.CreateStructureFromString(Me.ReadString)

                ' Arguments reach StartScript in this order: the parsed copy, the shared ReadData,
                ' the HID control, then the device number.
                scriptResult = CStr(Me.compiledScript.Invoke(newMultiswitchData, Me.ReadData, Me.HIDControl, Me.HIDDeviceNumber))
                ' ReadLock is cleared when the script returns normally. If the script throws,
                ' ReadLock is cleared as well and the error is shown; a script stopped by the
                ' user is no error, and the stop clears the locks itself.
                ReadData.ReadLock = False
            Catch ex As Threading.ThreadAbortException
            Catch ex As Exception
                ReadData.ReadLock = False
                MessageBox.Show(ex.GetBaseException().Message)
            End Try
        End Sub
    End Class

    ''' <summary>
    ''' Plays a stored macro on its own thread, writing one full output state to the device per step
    ''' and waiting between steps.
    ''' </summary>
    Private Class MacroRunClass
        Public HIDControl As HidControl
        Public HIDDeviceNumber As Integer
        ''' <summary>
        ''' Macro steps in play order; each carries LED, amplifier and relay bits, eight amplifier
        ''' and eight LED PWM values, and a play time.
        ''' </summary>
        Public MacroData() As DataBaseAccessDeclerations.myMultiswitchMakroData
        ''' <summary>
        ''' Output structure overwritten in place by every step; the caller's object is modified,
        ''' not a copy.
        ''' </summary>
        Public Data As multiswitch_Rev141
        ''' <summary>
        ''' When True, a key-data acknowledgment is sent before the first step.
        ''' </summary>
        Public AckKeys As Boolean = False

        ''' <summary>
        ''' Returns an unstarted thread; the caller starts it after filling the public fields.
        ''' </summary>
        Public Function GetThread() As Threading.Thread

            Return New Threading.Thread(New Threading.ThreadStart(AddressOf Me.ScriptFunction))

        End Function

        Private Sub ScriptFunction()
            Dim counter As Integer
            Dim outString As String
            ' Number of steps; an empty array plays nothing, but an AckKeys acknowledgment is
            ' still sent.
            Dim endPos As Integer = Me.MacroData.Length

            ' Daten bei Interrupt immer übertragen weil der Puffer dann durch Knopfdruck volgeschrieben wird durch 
            ' Blockieren der Transferflags nach Datenbestätigung
            If AckKeys Then
                outString = Me.Data.CreateStringFromStructure(DataBaseAccessDeclerations.MultiswitchDValueCommands.ReadKeyDataAck)
                ' The acknowledgment is sent only if the control is idle; a busy control means it
                ' is dropped, not queued.
                If Not Me.HIDControl.ControlBusy Then
                    Me.HIDControl.WriteToDevice(HIDDeviceNumber, outString)
                End If

            End If

            For counter = 0 To endPos - 1
                With Me.Data
                    ' Each step replaces the whole output state, so values from an earlier step
                    ' never carry over into the next.
                    .LEDStatus = Me.MacroData(counter).LedBitOut
                    .AMPStatus = Me.MacroData(counter).AmpBitOut
                    .RelaisStatus = Me.MacroData(counter).RelaisStatus
                    ' PWM arrays are used with indexes 1 to 8, matching the eight numbered fields
                    ' of the step.
                    .AmpPwm(1) = Me.MacroData(counter).AmpPwm1
                    .AmpPwm(2) = Me.MacroData(counter).AmpPwm2
                    .AmpPwm(3) = Me.MacroData(counter).AmpPwm3
                    .AmpPwm(4) = Me.MacroData(counter).AmpPwm4
                    .AmpPwm(5) = Me.MacroData(counter).AmpPwm5
                    .AmpPwm(6) = Me.MacroData(counter).AmpPwm6
                    .AmpPwm(7) = Me.MacroData(counter).AmpPwm7
                    .AmpPwm(8) = Me.MacroData(counter).AmpPwm8
                    .LedPwm(1) = Me.MacroData(counter).LedPwm1
                    .LedPwm(2) = Me.MacroData(counter).LedPwm2
                    .LedPwm(3) = Me.MacroData(counter).LedPwm3
                    .LedPwm(4) = Me.MacroData(counter).LedPwm4
                    .LedPwm(5) = Me.MacroData(counter).LedPwm5
                    .LedPwm(6) = Me.MacroData(counter).LedPwm6
                    .LedPwm(7) = Me.MacroData(counter).LedPwm7
                    .LedPwm(8) = Me.MacroData(counter).LedPwm8
                End With
                ' Sends this step's state before the wait, so the device holds it for the step's
                ' play time.
                Call WriteDoDevice()

                ' PlayTime is counted in tenths of a second: a PlayTime of 5 sleeps 5 * 100 = 500
                ' ms before the next step.
                Threading.Thread.Sleep(MacroData(counter).PlayTime * 100)
            Next counter

        End Sub

        ''' <summary>
        ''' Serializes the current Data as a register write and sends it only when the control is
        ''' not busy; a busy control drops this step's frame.
        ''' </summary>
        Private Sub WriteDoDevice()
            Dim outString As String

            outString = Data.CreateStringFromStructure(DataBaseAccessDeclerations.MultiswitchDValueCommands.SetMultiswitchDataRegister)
            If Not HIDControl.ControlBusy Then
                HIDControl.WriteToDevice(HIDDeviceNumber, outString)
            End If
        End Sub

    End Class

#End Region

#Region " EventHandles "

    ''' <summary>
    ''' Each handler passes the clicked box first and the other option for the same key second, so
    ''' tas_ProcessCheckBoxes can act on the pair.
    ''' </summary>
    Private Sub key_Button1MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button1MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button1MakroEnable, key_Button1ScriptEnable)
    End Sub


    Private Sub key_Button2ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button2ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button2ScriptEnable, key_Button2MakroEnable)
    End Sub

    Private Sub key_Button2MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button2MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button2MakroEnable, key_Button2ScriptEnable)
    End Sub

    Private Sub key_Button3ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button3ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button3ScriptEnable, key_Button3MakroEnable)
    End Sub

    Private Sub key_Button3MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button3MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button3MakroEnable, key_Button3ScriptEnable)
    End Sub


    Private Sub key_Button4ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button4ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button4ScriptEnable, key_Button4MakroEnable)
    End Sub

    Private Sub key_Button4MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button4MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button4MakroEnable, key_Button4ScriptEnable)
    End Sub


    Private Sub key_Button5ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button5ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button5ScriptEnable, key_Button5MakroEnable)
    End Sub

    Private Sub key_Button5MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button5MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button5MakroEnable, key_Button5ScriptEnable)
    End Sub


    Private Sub key_Button6ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button6ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button6ScriptEnable, key_Button6MakroEnable)
    End Sub

    Private Sub key_Button6MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button6MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button6MakroEnable, key_Button6ScriptEnable)
    End Sub


    Private Sub key_Button7ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button7ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button7ScriptEnable, key_Button7MakroEnable)
    End Sub

    Private Sub key_Button7MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button7MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button7MakroEnable, key_Button7ScriptEnable)
    End Sub


    Private Sub key_Button8ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button8ScriptEnable.Click
        tas_ProcessCheckBoxes(key_Button8ScriptEnable, key_Button8MakroEnable)
    End Sub

    Private Sub key_Button8MakroEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button8MakroEnable.Click
        tas_ProcessCheckBoxes(key_Button8MakroEnable, key_Button8ScriptEnable)
    End Sub

#End Region

#Region " Software Settings loading and saving"

    ''' <summary>
    ''' Gathers the form's script and per-key options into the settings object, serializes it to XML
    ''' in memory, and stores the XML with the current read string in the device's profile.
    ''' </summary>
    Private Sub MultiswitchSaveSoftwareSettings()
        Dim profil As New DataBaseAccessDeclerations.myMultiswitchSoftwareData
        Dim Sr As StreamWriter
        Dim sroStream As MemoryStream

        Dim CMultiswitchSoftwareSettings As New MivoTix.SoftwareSettings.CMultiswitchSoftwareSettings
        Dim mySerializer As System.Xml.Serialization.XmlSerializer
        Dim sroString As String

        ' The timer runs in milliseconds but is stored in whole seconds; integer division
        ' truncates, so 2500 ms is saved as 2.
        CMultiswitchSoftwareSettings.ReadTime = ReadTimer.Interval \ 1000

        CMultiswitchSoftwareSettings.ScriptAutoExecute = scr_AutostartScipt.Checked
        CMultiswitchSoftwareSettings.ScriptPath = scr_ScriptPath.Text

        ' Each of the eight keys stores four values: macro enable, script enable, selected macro
        ' index and script path.
        CMultiswitchSoftwareSettings.Key1Settings.MakroExecute = key_Button1MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key1Settings.ScriptExecute = key_Button1ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key1Settings.MakroIndex = key_Button1MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key1Settings.ScriptPath = key_Button1ScriptPath.Text

        CMultiswitchSoftwareSettings.Key2Settings.MakroExecute = key_Button2MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key2Settings.ScriptExecute = key_Button2ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key2Settings.MakroIndex = key_Button2MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key2Settings.ScriptPath = key_Button2ScriptPath.Text

        CMultiswitchSoftwareSettings.Key3Settings.MakroExecute = key_Button3MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key3Settings.ScriptExecute = key_Button3ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key3Settings.MakroIndex = key_Button3MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key3Settings.ScriptPath = key_Button3ScriptPath.Text

        CMultiswitchSoftwareSettings.Key4Settings.MakroExecute = key_Button4MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key4Settings.ScriptExecute = key_Button4ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key4Settings.MakroIndex = key_Button4MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key4Settings.ScriptPath = key_Button4ScriptPath.Text

        CMultiswitchSoftwareSettings.Key5Settings.MakroExecute = key_Button5MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key5Settings.ScriptExecute = key_Button5ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key5Settings.MakroIndex = key_Button5MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key5Settings.ScriptPath = key_Button5ScriptPath.Text

        CMultiswitchSoftwareSettings.Key6Settings.MakroExecute = key_Button6MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key6Settings.ScriptExecute = key_Button6ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key6Settings.MakroIndex = key_Button6MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key6Settings.ScriptPath = key_Button6ScriptPath.Text

        CMultiswitchSoftwareSettings.Key7Settings.MakroExecute = key_Button7MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key7Settings.ScriptExecute = key_Button7ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key7Settings.MakroIndex = key_Button7MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key7Settings.ScriptPath = key_Button7ScriptPath.Text

        CMultiswitchSoftwareSettings.Key8Settings.MakroExecute = key_Button8MakroEnable.Checked
        CMultiswitchSoftwareSettings.Key8Settings.ScriptExecute = key_Button8ScriptEnable.Checked
        CMultiswitchSoftwareSettings.Key8Settings.MakroIndex = key_Button8MakroSelect.SelectedIndex
        CMultiswitchSoftwareSettings.Key8Settings.ScriptPath = key_Button8ScriptPath.Text

        mySerializer = New System.Xml.Serialization.XmlSerializer(GetType(MivoTix.SoftwareSettings.CMultiswitchSoftwareSettings))
        sroStream = New MemoryStream
        Sr = New StreamWriter(sroStream)
        mySerializer.Serialize(Sr, CMultiswitchSoftwareSettings)

        Dim xml As New MivoTix.Xml
        ' The stream is rewound so the conversion reads the XML from its start.
        sroStream.Position = 0

        sroString = xml.MemoryStreamToString(sroStream)

        ' Closing the writer also closes the memory stream, so this must come after the string has
        ' been read out.
        Sr.Close()

        profil.XmlSettings = sroString
        ' The device's last read string is stored beside the XML; loading uses it to rebuild and
        ' resend the base configuration.
        profil.ReadData = Me.MultiswitchReadString

        ' The profile is written under the current device's ID, which is the key
        ' MultiswitchLoadSoftwareSettings reads back.
        frm_Main.DataBaseIntern.MultiswitchUpdateProfil(Cd_Devicedata.DeviceID, profil)


    End Sub

    ''' <summary>
    ''' Restores the profile saved by MultiswitchSaveSoftwareSettings, applies the skin, pushes
    ''' stored options into the controls, resends the stored base configuration and may start the
    ''' autostart script.
    ''' </summary>
    Private Sub MultiswitchLoadSoftwareSettings()
        Dim profilLoad As New DataBaseAccessDeclerations.myMultiswitchSoftwareData
        frm_Main.DataBaseIntern.MultiswitchGetProfil(Cd_Devicedata.DeviceID, profilLoad)

        Dim xml As New MivoTix.Xml
        Dim CMultiswitchSoftwareSettings As New MivoTix.SoftwareSettings.CMultiswitchSoftwareSettings
        Dim mySerializer As System.Xml.Serialization.XmlSerializer
        Dim myStroream As MemoryStream
        Dim Sr As StreamReader


        myStroream = xml.StringToMemoryStream(profilLoad.XmlSettings)

        mySerializer = New System.Xml.Serialization.XmlSerializer(GetType(MivoTix.SoftwareSettings.CMultiswitchSoftwareSettings))
        Sr = New StreamReader(myStroream, System.Text.Encoding.UTF8)

        ' If the stored XML is missing or invalid, the error is swallowed and the freshly
        ' constructed settings object supplies its default values.
        Try
            CMultiswitchSoftwareSettings = DirectCast(mySerializer.Deserialize(Sr), MivoTix.SoftwareSettings.CMultiswitchSoftwareSettings)
            Sr.Close()
        Catch ex As Exception
        End Try

        ' The skin is applied before the option controls are filled.
        LoadGlobalSettings()

        ' Seconds back to milliseconds: a stored ReadTime of 3 sets an interval of 3000 ms.
        ReadTimer.Interval = 1000 * CMultiswitchSoftwareSettings.ReadTime
        set_UsbReadSpeed.ValueInt = CMultiswitchSoftwareSettings.ReadTime
        ' The device timer value is taken from the speed control after it was set, not from the
        ' settings object directly.
        Cd_Devicedata.DeviceReadTimer = set_UsbReadSpeed.ValueInt

        ' Restored before the early exits below, so even an empty read string replaces the
        ' previous one.
        Me.MultiswitchReadString = profilLoad.ReadData

        ' Script Auslesen 
        scr_AutostartScipt.Checked = CMultiswitchSoftwareSettings.ScriptAutoExecute
        scr_ScriptPath.Text = CMultiswitchSoftwareSettings.ScriptPath

        key_Button1MakroEnable.Checked = CMultiswitchSoftwareSettings.Key1Settings.MakroExecute
        key_Button1ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key1Settings.ScriptExecute
        key_Button1MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key1Settings.MakroIndex
        key_Button1ScriptPath.Text = CMultiswitchSoftwareSettings.Key1Settings.ScriptPath
        key_Button2MakroEnable.Checked = CMultiswitchSoftwareSettings.Key2Settings.MakroExecute
        key_Button2ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key2Settings.ScriptExecute
        key_Button2MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key2Settings.MakroIndex
        key_Button2ScriptPath.Text = CMultiswitchSoftwareSettings.Key2Settings.ScriptPath
        key_Button3MakroEnable.Checked = CMultiswitchSoftwareSettings.Key3Settings.MakroExecute
        key_Button3ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key3Settings.ScriptExecute
        key_Button3MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key3Settings.MakroIndex
        key_Button3ScriptPath.Text = CMultiswitchSoftwareSettings.Key3Settings.ScriptPath
        key_Button4MakroEnable.Checked = CMultiswitchSoftwareSettings.Key4Settings.MakroExecute
        key_Button4ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key4Settings.ScriptExecute
        key_Button4MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key4Settings.MakroIndex
        key_Button4ScriptPath.Text = CMultiswitchSoftwareSettings.Key4Settings.ScriptPath
        key_Button5MakroEnable.Checked = CMultiswitchSoftwareSettings.Key5Settings.MakroExecute
        key_Button5ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key5Settings.ScriptExecute
        key_Button5MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key5Settings.MakroIndex
        key_Button5ScriptPath.Text = CMultiswitchSoftwareSettings.Key5Settings.ScriptPath
        key_Button6MakroEnable.Checked = CMultiswitchSoftwareSettings.Key6Settings.MakroExecute
        key_Button6ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key6Settings.ScriptExecute
        key_Button6MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key6Settings.MakroIndex
        key_Button6ScriptPath.Text = CMultiswitchSoftwareSettings.Key6Settings.ScriptPath
        key_Button7MakroEnable.Checked = CMultiswitchSoftwareSettings.Key7Settings.MakroExecute
        key_Button7ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key7Settings.ScriptExecute
        key_Button7MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key7Settings.MakroIndex
        key_Button7ScriptPath.Text = CMultiswitchSoftwareSettings.Key7Settings.ScriptPath
        key_Button8MakroEnable.Checked = CMultiswitchSoftwareSettings.Key8Settings.MakroExecute
        key_Button8ScriptEnable.Checked = CMultiswitchSoftwareSettings.Key8Settings.ScriptExecute
        key_Button8MakroSelect.SelectedIndex = CMultiswitchSoftwareSettings.Key8Settings.MakroIndex
        key_Button8ScriptPath.Text = CMultiswitchSoftwareSettings.Key8Settings.ScriptPath

        ' With no stored read string, nothing is sent to the device and the autostart script is
        ' not run either.
        If Me.MultiswitchReadString Is Nothing Then
            Exit Sub
        End If
        If Me.MultiswitchReadString.Length = 0 Then
            Exit Sub
        End If

        ' Rebuilds the form's data structure from the stored string and writes it as the base
        ' configuration, restoring the device's last known setup.
        Cd_MultiswitchData.CreateStructureFromString(Me.MultiswitchReadString)
        WriteToDevice(Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.BaseConfig)

        ' The script is loaded from the saved path and started through the same handler as the
        ' start button, with no sender and empty event data.
        If scr_AutostartScipt.Checked And scr_ScriptPath.TextLength > 0 Then
            scr_ScriptBox.Text = GetFileContent(scr_ScriptPath.Text)
            scr_StartScript_Click(Nothing, EventArgs.Empty)
        End If

    End Sub

    ''' <summary>
    ''' Reads the skin settings from the skin folder, writes them back to the same file, then colors
    ''' every control that FillObjectList puts into the list, according to its exact type.
    ''' </summary>
    Private Sub LoadGlobalSettings()
        Dim controlList As New Microsoft.VisualBasic.Collection()
        Dim mySerializer As New System.Xml.Serialization.XmlSerializer(GetType(MivoTix.SoftwareSettings.CGlobalSkinSettings))
        Dim PATH, PATH1 As String
        Dim xsrStream As StreamReader
        Dim xswStream As StreamWriter
        Dim mySerializer1 As System.Xml.Serialization.XmlSerializer
        Dim CGlobalSkinSettings As New MivoTix.SoftwareSettings.CGlobalSkinSettings

        ' Die Konstanten dieser Klasse werden in die lokalen temporären Variablen kopiert.
        ' Beachte, dass nach einer Änderung der Variablen diese Klasse zurück serialisiert werden muss
        ' um sie wieder in die Konstante zu übertragen.


        PATH = Application.StartupPath & "\skin\GlobalSkinSettings.xml"
        ' If the file cannot be opened or parsed, the default skin object is kept and the reader
        ' is closed if it was opened.
        Try
            xsrStream = File.OpenText(PATH)
            CGlobalSkinSettings = DirectCast(mySerializer.Deserialize(xsrStream), MivoTix.SoftwareSettings.CGlobalSkinSettings)
            xsrStream.Close()
        Catch ex As Exception
            If xsrStream IsNot Nothing Then xsrStream.Close()
        End Try

        PATH1 = Application.StartupPath & "\skin\GlobalSkinSettings.xml"
        ' Serialisieren
        mySerializer1 = New System.Xml.Serialization.XmlSerializer(GetType(MivoTix.SoftwareSettings.CGlobalSkinSettings))
        ' The file is recreated from what was loaded, so a missing or unreadable skin file ends up
        ' replaced by one holding the defaults.
        xswStream = File.CreateText(PATH1) ' Neu Anlegen bzw. Überschreiben
        mySerializer1.Serialize(xswStream, CGlobalSkinSettings)
        xswStream.Close()

        ' FillObjectList fills controlList from the form's Controls, and the loop below styles
        ' every control it returns.
        FillObjectList(controlList, Me.Controls)

        Dim myControl As System.Windows.Forms.Control
        For Each myControl In controlList

            ' The type test is exact, so a control derived from one of these types is not
            ' restyled.
            If GetType(MivoTix.TextBox) Is myControl.GetType Then
                Dim tb As MivoTix.TextBox = myControl
                ' Each color setting is read as three values, red, green and blue, at indexes 0, 1
                ' and 2.
                tb.BackColor = Color.FromArgb(CGlobalSkinSettings.EditBoxColorInActive(0), CGlobalSkinSettings.EditBoxColorInActive(1), CGlobalSkinSettings.EditBoxColorInActive(2))
                tb.BackColor1 = Color.FromArgb(CGlobalSkinSettings.EditBoxColorInActive(0), CGlobalSkinSettings.EditBoxColorInActive(1), CGlobalSkinSettings.EditBoxColorInActive(2))
                tb.EditColor = Color.FromArgb(CGlobalSkinSettings.EditBoxColorActive(0), CGlobalSkinSettings.EditBoxColorActive(1), CGlobalSkinSettings.EditBoxColorActive(2))
            End If

            If GetType(System.Windows.Forms.Button) Is myControl.GetType Then
                Dim btn As Button = myControl
                btn.BackColor = Color.FromArgb(CGlobalSkinSettings.ButtonBackColor(0), CGlobalSkinSettings.ButtonBackColor(1), CGlobalSkinSettings.ButtonBackColor(2))

            End If

            If GetType(MivoTix.BarGraph) Is myControl.GetType Then
                Dim Bar As MivoTix.BarGraph = myControl
                Bar.BarInnerColor = Color.FromArgb(CGlobalSkinSettings.BarBackgroundColor(0), CGlobalSkinSettings.BarBackgroundColor(1), CGlobalSkinSettings.BarBackgroundColor(2))
                Bar.SkaleColor = Color.FromArgb(CGlobalSkinSettings.BarScaleColor(0), CGlobalSkinSettings.BarScaleColor(1), CGlobalSkinSettings.BarScaleColor(2))
                Bar.BorderColor = Color.FromArgb(CGlobalSkinSettings.BarBorderColor(0), CGlobalSkinSettings.BarBorderColor(1), CGlobalSkinSettings.BarBorderColor(2))
            End If


            If GetType(System.Windows.Forms.GroupBox) Is myControl.GetType Then
                Dim gb As GroupBox = myControl
                gb.BackColor = Color.FromArgb(CGlobalSkinSettings.GroupBoxBackColor(0), CGlobalSkinSettings.GroupBoxBackColor(1), CGlobalSkinSettings.GroupBoxBackColor(2))

            End If

            If GetType(TD.SandDock.DockControl) Is myControl.GetType Then
                Dim dock As TD.SandDock.DockControl = myControl
                dock.BackColor = Color.FromArgb(CGlobalSkinSettings.DockBackColor(0), CGlobalSkinSettings.DockBackColor(1), CGlobalSkinSettings.DockBackColor(2))
            End If

            If GetType(C1.Win.C1Chart.C1Chart) Is myControl.GetType Then
                Dim chart As C1.Win.C1Chart.C1Chart = myControl
                chart.BackColor = Color.FromArgb(CGlobalSkinSettings.ChartBackColor(0), CGlobalSkinSettings.ChartBackColor(1), CGlobalSkinSettings.ChartBackColor(2))
            End If
            If GetType(MivoTix.BitButton) Is myControl.GetType Then
                Dim chk As MivoTix.BitButton = myControl
                ' If any image file fails to load, the rest are skipped and the images already
                ' assigned stay.
                Try
                    chk.TrueImage = Image.FromFile(CGlobalSkinSettings.ChkOn)
                    chk.FalseImage = Image.FromFile(CGlobalSkinSettings.ChkOff)
                    chk.BackgroundImage = Image.FromFile(CGlobalSkinSettings.ChkOff)
                Catch ex As Exception

                End Try
            End If

            If GetType(TD.SandDock.DocumentContainer) Is myControl.GetType Then
                Dim Dc As TD.SandDock.DocumentContainer = myControl
                Dim ofrend As New TD.SandDock.Rendering.Office2003Renderer()
                Dim wrend As New TD.SandDock.Rendering.WhidbeyRenderer()
                Dim erend As New TD.SandDock.Rendering.EverettRenderer()

                ' A TabStyle of 1 selects wrend and 2 selects erend; any other value, including 0,
                ' falls back to ofrend.
                Select Case CGlobalSkinSettings.TabStyle
                    Case 1
                        Dc.Renderer = wrend
                    Case 2
                        Dc.Renderer = erend
                    Case Else
                        Dc.Renderer = ofrend
                End Select

            End If

        Next

    End Sub

#End Region

#Region " KeyDown processing "

    ''' <summary>
    ''' Walks the control tree depth first and routes the KeyDown of each combo box of this exact
    ''' type to the form's handler, so F1 works while such a box has focus.
    ''' </summary>
    Private Sub AddKeyHandles(ByVal Ctrl As System.Windows.Forms.Control.ControlCollection)
        Dim ChildCtl As Control
        For Each ChildCtl In Ctrl
            If GetType(TD.SandBar.FlatComboBox) Is ChildCtl.GetType Then
                AddHandler ChildCtl.KeyDown, New System.Windows.Forms.KeyEventHandler(AddressOf Me.frm_multiswitch_Rev141_KeyDown)
            End If
            AddKeyHandles(ChildCtl.Controls)
        Next
    End Sub

    ''' <summary>
    ''' F1 opens the help page for whichever dock area is the form's active control, or the help
    ''' file's start page for any other control.
    ''' </summary>
    Private Sub frm_multiswitch_Rev141_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.F1 Then
            If ActiveControl Is Me.dc_Out Then
                Help.ShowHelp(Me, frm_Main.HelpFile, "html\multiswitch_dc_out.htm")
            ElseIf ActiveControl Is Me.dc_key Then
                Help.ShowHelp(Me, frm_Main.HelpFile, "html\multiswitch_dc_key.htm")
            ElseIf ActiveControl Is Me.dc_Script Then
                Help.ShowHelp(Me, frm_Main.HelpFile, "html\multiswitch_dc_script.htm")
            ElseIf ActiveControl Is Me.dc_Macro Then
                Help.ShowHelp(Me, frm_Main.HelpFile, "html\multiswitch_dc_macro.htm")
            ElseIf ActiveControl Is Me.dc_Settings Then
                Help.ShowHelp(Me, frm_Main.HelpFile, "html\multiswitch_dc_settings.htm")
            Else
                Help.ShowHelp(Me, frm_Main.HelpFile)
            End If
        End If
    End Sub

#End Region

End Class
