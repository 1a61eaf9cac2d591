' Partial form code that drives several device pages: amplifier outputs 7 and 8, two Aquastream
' pump panels, a relay, free scripts, stored macros and eight hardware keys. Button and edit
' handlers change the shared Cd_MultiswitchData object and then send all of it with WriteToDevice,
' while the update methods take a multiswitch_Rev141 snapshot and copy it into the controls.
' Macros are steps kept in frm_Main.DataBaseIntern and run on one background MacroRunClass thread
' held in mak_MakroThread. Scripts run on ScriptRunClass threads whose references sit in
' ScriptAbort: slot 0 for the script page, slots 1 to 8 for the keys. Key presses are detected by
' edges, using the Tasten flags kept between polls.
Imports System.Data.OleDb
Imports System.Threading
Imports TD.SandBar
Imports ADODB
Imports myTranslationClasses
Imports norvoza.DataBaseAccessDeclerations
Imports norvoza.frm_multiswitch_Rev141
Imports multiswitch_Rev141 = myTranslationClasses.multiswitch_Rev141


Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form


#Region " Leistungsteiler "

    ''' <summary>
    ''' Output 7 sets PWM element 7 and AMPStatus bit &amp;H40, so output n uses mask 2^(n-1) (7
    ''' gives &amp;H40, 8 gives &amp;H80). The shared data is changed before WriteToDevice so that
    ''' the write carries the new state.
    ''' </summary>
    Private Sub amp_Out7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles amp_Out7.Click
        Me.SetPwm(Me.Cd_MultiswitchData.AmpPwm(7), Me.amp_Out7)
        Me.SetBit(Me.Cd_MultiswitchData.AMPStatus, &H40, Me.amp_Out7.Checked)
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

    ''' <summary>
    ''' Same steps as output 7, with PWM element 8 and the top bit &amp;H80 of AMPStatus.
    ''' </summary>
    Private Sub amp_Out8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles amp_Out8.Click
        Me.SetPwm(Me.Cd_MultiswitchData.AmpPwm(8), Me.amp_Out8)
        Me.SetBit(Me.Cd_MultiswitchData.AMPStatus, &H80, Me.amp_Out8.Checked)
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

#End Region

#Region " Aquastream "

    ''' <summary>
    ''' Refreshes both pump panels from one snapshot. A connected pump enables its group and shows
    ''' values, and its bar is fully opaque (alpha 255). A disconnected pump disables the group,
    ''' dims the bar to alpha 60 and clears the fields to 0 or empty text.
    ''' </summary>
    Private Sub as_UpdateAquastream(ByVal Data As multiswitch_Rev141)
        'As 1
        If Data.AquastreamData1.AquastreamConnected Then
            Me.aquastream_As1Group.Enabled = True
            Me.aquastream_Bar1.BarAlpha = 255
            ' The setpoint box shows the raw AquastreamFreq register value converted by
            ' GetFrequence, while the bar below shows FrequenceNow, so the two can differ. The
            ' edit handler reverses the conversion with SetFrequence.
            Me.aquastream_Freq1.ValueInt = Data.AquastreamData1.GetFrequence(Data.AquastreamFreq(1))
            Me.aquastream_Fw1.Text = Data.AquastreamData1.Version.ToString("F2")
            Me.aquastream_Spannung1.Text = Data.AquastreamData1.Voltage.ToString("F2")
            Me.aquastream_Strom1.Text = Data.AquastreamData1.Current.ToString
            Me.aquastream_Leistung1.Text = Data.AquastreamData1.Power.ToString("F1")
            Me.aquastream_Bar1.Value = Data.AquastreamData1.FrequenceNow
        Else
            Me.aquastream_As1Group.Enabled = False
            Me.aquastream_Bar1.BarAlpha = 60
            Me.aquastream_Freq1.ValueInt = 0
            Me.aquastream_Fw1.Text = ""
            Me.aquastream_Spannung1.Text = ""
            Me.aquastream_Strom1.Text = ""
            Me.aquastream_Leistung1.Text = ""
            Me.aquastream_Bar1.Value = 0
        End If
        ' Placed after the If so the status line is written in both branches. For a disconnected
        ' pump, aquastream_UpdateMessages shows the no-controller text.
        Me.aquastream_UpdateMessages(Data.AquastreamData1.Status, Me.aquastrem_Status1, Data.AquastreamData1.Version, Data.AquastreamData1.AquastreamConnected)

        'As 2
        If Data.AquastreamData2.AquastreamConnected Then
            Me.aquastream_As2Group.Enabled = True
            Me.aquastream_Bar2.BarAlpha = 255
            ' Register index 2 belongs to AquastreamData2, just as index 1 belongs to
            ' AquastreamData1. Mixing them would convert one pump's value with the other's object.
            Me.aquastream_Freq2.ValueInt = Data.AquastreamData2.GetFrequence(Data.AquastreamFreq(2))
            Me.aquastream_Fw2.Text = Data.AquastreamData2.Version.ToString("F2")
            Me.aquastream_Spannung2.Text = Data.AquastreamData2.Voltage.ToString("F2")
            Me.aquastream_Strom2.Text = Data.AquastreamData2.Current.ToString
            Me.aquastream_Leistung2.Text = Data.AquastreamData2.Power.ToString("F1")
            Me.aquastream_Bar2.Value = Data.AquastreamData2.FrequenceNow
        Else
            Me.aquastream_As2Group.Enabled = False
            Me.aquastream_Bar2.BarAlpha = 60
            Me.aquastream_Freq2.ValueInt = 0
            Me.aquastream_Fw2.Text = ""
            Me.aquastream_Spannung2.Text = ""
            Me.aquastream_Strom2.Text = ""
            Me.aquastream_Leistung2.Text = ""
            Me.aquastream_Bar2.Value = 0
        End If
        Me.aquastream_UpdateMessages(Data.AquastreamData2.Status, Me.aquastrem_Status2, Data.AquastreamData2.Version, Data.AquastreamData2.AquastreamConnected)

    End Sub

#End Region

#Region " Pumpen Feld 1 "

    ''' <summary>
    ''' Runs when editing of the box ends. The entered value is converted by
    ''' AquastreamData1.SetFrequence into the register form stored at AquastreamFreq(1), then the
    ''' whole data set is written. The next refresh turns it back with GetFrequence.
    ''' </summary>
    Private Sub aquastream_Freq1_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles aquastream_Freq1.TextEditEnd
        Me.Cd_MultiswitchData.AquastreamFreq(1) = Me.Cd_MultiswitchData.AquastreamData1.SetFrequence(Me.aquastream_Freq1.ValueInt)
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

    Private Sub aquastream_Freq2_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles aquastream_Freq2.TextEditEnd
        Me.Cd_MultiswitchData.AquastreamFreq(2) = Me.Cd_MultiswitchData.AquastreamData2.SetFrequence(Me.aquastream_Freq2.ValueInt)
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

    ''' <summary>
    ''' Stores 250 straight into the register, without the SetFrequence conversion the edit box
    ''' uses. After the next refresh the box shows GetFrequence(250).
    ''' </summary>
    Private Sub aquastream_StandardfreqLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles aquastream_StandardfreqLabel1.Click
        Me.Cd_MultiswitchData.AquastreamFreq(1) = 250
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

    ''' <summary>
    ''' Same as the pump 1 label, for register index 2.
    ''' </summary>
    Private Sub aquastream_StandardfreqLabel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles aquastream_StandardfreqLabel2.Click
        Me.Cd_MultiswitchData.AquastreamFreq(2) = 250
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

    ''' <summary>
    ''' Decodes the pump status byte with the masks 1, 4, 8, 16, 32 and 64, and writes one message
    ''' into EditBox. Order of checks: not connected, then the mask-16 flag alone, then each other
    ''' flag, and each of those also needs mask 1. Example: Status &amp;H21 (33) sets mask 1 and
    ''' mask 32, so the over-voltage text shows in red. &amp;H20 alone shows OK. &amp;H11 shows the
    ''' mask-16 message because it is checked first.
    ''' </summary>
    Private Sub aquastream_UpdateMessages(ByVal Status As Byte, ByVal EditBox As MivoTix.TextBox, ByVal Version As Double, ByVal Connected As Boolean)
        Dim Overcurrent As Boolean
        Dim OverCurrentFlag As Boolean
        Dim NoConenct As Boolean
        Dim DeaerMode As Boolean
        Dim UnderVoltage As Boolean
        Dim OverVoltage As Boolean

        With Status
            Overcurrent = Me.GetBit(Status, 1)
            OverCurrentFlag = Me.GetBit(Status, 4)
            NoConenct = Me.GetBit(Status, 8)
            DeaerMode = Me.GetBit(Status, 16)
            OverVoltage = Me.GetBit(Status, 32)
            UnderVoltage = Me.GetBit(Status, 64)
        End With

        ' Only the text is set here, so ForeColor keeps whatever color the previous call left.
        If Not Connected Then
            EditBox.Text = Texts.AquastreamNoController
            Exit Sub
        End If

        ' Both branches test the same flags in the same order and give the same texts, so the
        ' result currently does not depend on Version.
        If Version < 1.04 Then
            If DeaerMode Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamDeaerationMode
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf OverCurrentFlag And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamOverCurrent
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf NoConenct And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamNotConnected
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf OverVoltage And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamOverVoltage
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf UnderVoltage And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamUnderVoltage
                EditBox.ForeColor = Color.Red
                Exit Sub
            Else
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamOk
                ' Resets the color to the system text color so that a red from an earlier error
                ' does not remain.
                EditBox.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                Exit Sub
            End If
        Else
            If DeaerMode Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamDeaerationMode
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf OverCurrentFlag And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamOverCurrent
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf NoConenct And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamNotConnected
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf OverVoltage And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamOverVoltage
                EditBox.ForeColor = Color.Red
                Exit Sub
            ElseIf UnderVoltage And Overcurrent Then
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamUnderVoltage
                EditBox.ForeColor = Color.Red
                Exit Sub
            Else
                EditBox.Text = Texts.AquastreamStatus & ": " & Texts.AquastreamOk
                EditBox.ForeColor = Color.FromKnownColor(KnownColor.ControlText)
                Exit Sub
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the raw register value 151 for pump 1, bypassing SetFrequence like the
    ''' standard-frequency labels.
    ''' </summary>
    Private Sub aquastream_DeaerLabel1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles aquastream_DeaerLabel1.Click
        Me.Cd_MultiswitchData.AquastreamFreq(1) = 151
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

    ''' <summary>
    ''' Same raw value 151, for register index 2.
    ''' </summary>
    Private Sub aquastream_DeaerLabel2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles aquastream_DeaerLabel2.Click
        Me.Cd_MultiswitchData.AquastreamFreq(2) = 151
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

#End Region

#Region " Relais "

    ''' <summary>
    ''' The relay toggle reflects only bit &amp;H1 of RelaisStatus. Other bits are not shown.
    ''' </summary>
    Private Sub rel_UpdatatePage(ByVal Data As multiswitch_Rev141)
        Me.rel_OnOff.Checked = Me.GetBit(Data.RelaisStatus, &H1)
    End Sub

    ''' <summary>
    ''' Copies the toggle state into bit &amp;H1 of the shared RelaisStatus and leaves the other
    ''' bits as they are. Then it sends the data.
    ''' </summary>
    Private Sub rel_OnOff_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rel_OnOff.Click
        Me.SetBit(Me.Cd_MultiswitchData.RelaisStatus, &H1, Me.rel_OnOff.Checked)
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWrite)
    End Sub

#End Region

#Region " Script "

    ''' <summary>
    ''' Spins until the HID control reports not busy, with no sleep or timeout, so the UI thread
    ''' waits for that time. Then it clears both ReadLock flags and aborts the script-page thread in
    ''' slot 0. Any exception, such as slot 0 still being Nothing because no script ever started, is
    ''' swallowed.
    ''' </summary>
    Private Sub scr_StopScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scr_StopScript.Click
        Try
            Do
            Loop While Me.Cd_HIDControl.ControlBusy
            Me.ReadLock = False
            Me.Cd_MultiswitchData.ReadLock = False
            Me.ScriptAbort(0).Abort()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Builds a script run from the editor text, sharing the form's HID control, device index, data
    ''' object and read string. The thread goes into slot 0 before it starts, so the stop button can
    ''' reach it. A second start overwrites slot 0, and after that only the newest thread can be
    ''' aborted from this page.
    ''' </summary>
    Private Sub scr_StartScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scr_StartScript.Click
        Dim Script As New ScriptRunClass
        Dim ScriptThread As System.Threading.Thread
        Script.HIDControl = Me.Cd_HIDControl
        Script.HIDDeviceNumber = Me.Cd_HIDDeviceIndex
        Script.SourceCode = Me.scr_ScriptBox.Text
        Script.ChangeSourceCode = True
        Script.ReadData = Me.Cd_MultiswitchData
        Script.ReadString = Me.MultiswitchReadString
        ScriptThread = Script.GetThread
        Me.ScriptAbort(0) = ScriptThread
        ScriptThread.Start()
    End Sub


    ''' <summary>
    ''' FilterIndex 1 preselects the C# filter. The default folder is the script folder below the
    ''' program's start folder. The content is loaded through GetFileContent, so it arrives trimmed.
    ''' </summary>
    Private Sub scr_LoadScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scr_LoadScript.Click
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "Script Datei C-Sharp (*.cs)|*.cs| Script Datei Visual Basic (*.vb)|*.vb"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.InitialDirectory = Application.StartupPath & "\script"
        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
            If Not OpenFileDialog.FileName Is Nothing Then
                Me.scr_ScriptPath.Text = OpenFileDialog.FileName
                Me.scr_ScriptBox.Text = Me.GetFileContent(OpenFileDialog.FileName)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Writes the editor text exactly as it is, and the False argument overwrites any existing
    ''' file. A cancelled dialog writes nothing.
    ''' </summary>
    Private Sub scr_SaveScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles scr_SaveScript.Click
        Dim FileWriter As System.IO.StreamWriter = Nothing
        Dim SaveFileDialog As New SaveFileDialog
        SaveFileDialog.Filter = "Script Datei C-Sharp (*.cs)|*.cs| Script Datei Visual Basic (*.vb)|*.vb"
        SaveFileDialog.FilterIndex = 1
        SaveFileDialog.InitialDirectory = Application.StartupPath & "\script"
        If SaveFileDialog.ShowDialog() = DialogResult.OK Then
            FileWriter = New System.IO.StreamWriter(SaveFileDialog.FileName, False)
            FileWriter.Write(Me.scr_ScriptBox.Text)
            FileWriter.Close()
        End If
    End Sub

    ''' <summary>
    ''' Returns the whole file trimmed, or String.Empty. A missing file or an empty name shows "does
    ''' not exist" and returns empty. A read exception shows its message, and because Finally runs
    ''' afterwards with ct still empty, the "file is empty" box follows as well. A file holding only
    ''' whitespace also counts as empty after Trim.
    ''' </summary>
    Private Function GetFileContent(ByVal fileName As String) As String
        Dim ct As String
        Dim sr As System.IO.StreamReader = Nothing
        If fileName.Length > 0 And System.IO.File.Exists(fileName) Then
            ct = String.Empty
            Try
                sr = New System.IO.StreamReader(fileName, System.Text.Encoding.Default)
                ct = sr.ReadToEnd().Trim()
            Catch ex As Exception
                MessageBox.Show("Error:  An exception occurred while reading the code from the file" + ex.ToString())
            Finally
                If Not sr Is Nothing Then
                    sr.Close()
                End If

                If ct.Length = 0 Then
                    MessageBox.Show("Error:  The file is empty")
                End If
            End Try
            If Not sr Is Nothing Then
                sr.Close()
            End If
            Return ct
        Else
            MessageBox.Show("Error:  The file does not exist")
            Return String.Empty
        End If
    End Function

#End Region

#Region " Makro "

#Region " Makro aufzeichnen "

    ''' <summary>
    ''' Appends one step to the macro named in the name box. The step holds the snapshot's AMP and
    ''' LED status bytes, the eight PWM values of each (indices 1 to 8), the relay status and the
    ''' chosen play time. The step number is the stored count plus one: a macro with 3 steps gets
    ''' step 4. Without a name it shows a message and records nothing.
    ''' </summary>
    Private Sub RecordMakro(ByVal Data As multiswitch_Rev141)
        Dim MakroData As myMultiswitchMakroData
        Dim Result As Boolean
        Dim MakroId As Integer
        Dim MakroSteps As Integer

        'Feedback
        If Me.mac_MacroName.Text.Length = 0 Then
            MessageBox.Show(Texts.MacroEnterName)
            Exit Sub
        End If

        'Makroschritte inkrementieren
        MakroId = frm_Main.DataBaseIntern.MultiswitchGetPrimaryMakroId(Me.mac_MacroName.Text)
        MakroSteps = frm_Main.DataBaseIntern.MultiswitchGetNumberOfSteps(MakroId)
        MakroSteps += 1

        ' The new step number is shown before the database write, so it appears even if that write
        ' fails.
        Me.mac_Step.Text = MakroSteps.ToString

        'Makro Struktur 
        With MakroData
            .AmpBitOut = Data.AMPStatus
            .AmpPwm1 = Data.AmpPwm(1)
            .AmpPwm2 = Data.AmpPwm(2)
            .AmpPwm3 = Data.AmpPwm(3)
            .AmpPwm4 = Data.AmpPwm(4)
            .AmpPwm5 = Data.AmpPwm(5)
            .AmpPwm6 = Data.AmpPwm(6)
            .AmpPwm7 = Data.AmpPwm(7)
            .AmpPwm8 = Data.AmpPwm(8)
            .LedBitOut = Data.LEDStatus
            .LedPwm1 = Data.LedPwm(1)
            .LedPwm2 = Data.LedPwm(2)
            .LedPwm3 = Data.LedPwm(3)
            .LedPwm4 = Data.LedPwm(4)
            .LedPwm5 = Data.LedPwm(5)
            .LedPwm6 = Data.LedPwm(6)
            .LedPwm7 = Data.LedPwm(7)
            .LedPwm8 = Data.LedPwm(8)
            .RelaisStatus = Data.RelaisStatus
            .PlayTime = Me.mac_PlayTime.ValueInt
            .MakroId = MakroId
            .MakroSteps = MakroSteps
        End With

        'Write data to data base
        Result = frm_Main.DataBaseIntern.MultiswitchAddMakroData(MakroData)
        If Not Result Then
            MessageBox.Show(Texts.MacroWriteError)
        End If

    End Sub

#End Region

#Region " Makro abspielen "

    ''' <summary>
    ''' Looks up the macro id by name, reads all of its steps and hands them to a MacroRunClass that
    ''' runs against the shared data and HID control. AckKeys is False from the play button and True
    ''' from the hardware-key path. An empty name, which is also what a key gets when its combo box
    ''' has no selection, shows a message and plays nothing.
    ''' </summary>
    Private Sub PlayMacro(ByVal Data As multiswitch_Rev141, ByVal MakroName As String, ByVal AckKeys As Boolean)
        Dim Result As Boolean
        Dim MakroId As Integer
        Dim MakroStruct() As myMultiswitchMakroData
        If MakroName.Length = 0 Then
            MessageBox.Show(Texts.MacroEnterName)
            Exit Sub
        End If
        'Read data from data base
        MakroId = frm_Main.DataBaseIntern.MultiswitchGetPrimaryMakroId(MakroName)
        ' A failed read shows a message and returns before any thread is created.
        Result = frm_Main.DataBaseIntern.MultiswitchGetMacroData(MakroId, MakroStruct)
        If Not Result Then
            MessageBox.Show(Texts.MacroReadError)
            Exit Sub
        End If
        Dim Script As New MacroRunClass
        Script.HIDControl = Me.Cd_HIDControl
        Script.HIDDeviceNumber = Me.Cd_HIDDeviceIndex
        Script.Data = Me.Cd_MultiswitchData
        Script.MacroData = MakroStruct
        Script.AckKeys = AckKeys
        ' A new macro thread starts only when none exists or the stored one has ended.
        ' Otherwise the request is dropped with no message, and the MacroRunClass built
        ' above is discarded.
        If Me.mak_MakroThread Is Nothing Then
            Me.mak_MakroThread = Script.GetThread
            Me.mak_MakroThread.Start()
        Else
            If Not Me.mak_MakroThread.IsAlive Then
                Me.mak_MakroThread = Script.GetThread
                Me.mak_MakroThread.Start()
            End If
        End If
    End Sub

#End Region

#Region " Macro ListBox "

    ''' <summary>
    ''' Reloads mak_MakroList from the database and rebinds the list box. DataSource is set to
    ''' Nothing first because assigning the same list object again would not make the box show the
    ''' changed contents. Afterwards all eight key combo boxes are rebound from the same list.
    ''' </summary>
    Private Sub mak_RefreshListBox()
        frm_Main.DataBaseIntern.MultiswitchGetKeyList(Me.mak_MakroList)
        If Me.mak_MakroList.Count <> 0 Then
            Me.mac_MacroListBox.DataSource = Nothing
            Me.mac_MacroListBox.DataSource = Me.mak_MakroList
            Me.mac_MacroListBox.DisplayMember = "MakroName"
            Me.mac_MacroListBox.ValueMember = "MakroId"
        Else
            ' With no macros, the binding and both member names are cleared, so the box shows
            ' nothing.
            Me.mac_MacroListBox.DataSource = Nothing
            Me.mac_MacroListBox.DisplayMember = Nothing
            Me.mac_MacroListBox.ValueMember = Nothing
        End If

        Me.mak_RefreshComboBox(Me.key_Button1MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button2MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button3MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button4MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button5MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button6MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button7MakroSelect)
        Me.mak_RefreshComboBox(Me.key_Button8MakroSelect)

    End Sub

    ''' <summary>
    ''' Each combo box gets its own ArrayList copy. Controls bound to one shared list share its
    ''' current position, so choosing a macro for one key would otherwise change the other keys too.
    ''' </summary>
    Private Sub mak_RefreshComboBox(ByVal Box As FlatComboBox)
        ' The rebound box selects its first macro: the key gets back the macro it had, if it is
        ' still there.
        Dim Selected As String = Me.mak_GetSelectetMakroName(Box)
        Box.DataSource = Nothing
        Box.DataSource = New ArrayList(Me.mak_MakroList)
        Box.DisplayMember = "MakroName"
        Box.ValueMember = "MakroId"
        ' FindStringExact returns -1 for a name no longer in the list, such as a deleted macro. In
        ' that case the default selection after binding is kept.
        If Selected IsNot Nothing AndAlso Box.FindStringExact(Selected) >= 0 Then
            Box.SelectedIndex = Box.FindStringExact(Selected)
        End If
    End Sub

    ''' <summary>
    ''' Returns the name of the selected list entry, or String.Empty when nothing is selected, and
    ''' never Nothing. The CType throws if the selected item is not a myMultiswitchMakroList.
    ''' </summary>
    Private Function mak_GetSelectetMakroName(ByVal Box As FlatComboBox) As String
        Dim Item As myMultiswitchMakroList

        If Not Box.SelectedItem Is Nothing Then
            Item = CType(Box.SelectedItem, myMultiswitchMakroList)
            If Not Item Is Nothing Then
                Return Item.MakroName
            End If
        End If
        Return String.Empty
    End Function

#End Region

#Region " Makro Events "

    ''' <summary>
    ''' Records first and then refreshes, so the new macro name appears in the list box and in every
    ''' key combo box.
    ''' </summary>
    Private Sub mak_SaveMakro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mac_SaveMacro.Click
        RecordMakro(Me.Cd_MultiswitchData)
        Me.mak_RefreshListBox()
    End Sub

    Private Sub mak_PlayMakro_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mac_PlayMacro.Click
        PlayMacro(Me.Cd_MultiswitchData, Me.mac_PlayMacroName.Text, False)
    End Sub

    ''' <summary>
    ''' Copies the chosen name into the play box, which is what the play button reads.
    ''' </summary>
    Private Sub mak_MakroListBox_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mac_MacroListBox.SelectedIndexChanged
        Dim Item As myMultiswitchMakroList
        Item = CType(Me.mac_MacroListBox.SelectedItem, myMultiswitchMakroList)
        If Not Item Is Nothing Then
            Me.mac_PlayMacroName.Text = Item.MakroName
            Me.mac_MacroListBox.EndUpdate()
        End If
    End Sub

    Public Sub mak_MakroDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mac_MacroDelete.Click
        Dim Item As myMultiswitchMakroList
        Dim Result As Boolean
        'Feedback
        If Me.mac_MacroListBox.SelectedItem Is Nothing Then
            MessageBox.Show(Texts.MacroSelectMacro)
            Exit Sub
        End If
        'Listbox Display FIX
        Item = CType(Me.mac_MacroListBox.SelectedItem, myMultiswitchMakroList)
        If Me.mac_MacroListBox.SelectedIndex = Me.mac_MacroListBox.Items.Count - 1 Then
            Me.mac_MacroListBox.SelectedIndex = 0
        End If
        'Delete Item
        Result = frm_Main.DataBaseIntern.MultiswitchDeleteMacro(Item.MakroId)
        'Feedback
        If Not Result Then
            MessageBox.Show(Texts.MacroDeleteError)
        End If
        ' Runs whether or not the delete succeeded, so the list always matches the database.
        Me.mak_RefreshListBox()
    End Sub

#End Region


#End Region

#Region " Tasten "

    ''' <summary>
    ''' Detects presses by edges. Key 1 reads mask &amp;H80 and key 8 reads mask &amp;H1, so key n
    ''' uses &amp;H100 &gt;&gt; n. Tasten(n) remembers that a press was already handled. Example:
    ''' KeyPressed &amp;H80 on two polls in a row starts key 1's actions only on the first poll, and
    ''' a later poll without that bit resets Tasten(1) and turns the button silver. If both options
    ''' are checked, the macro and the script both run.
    ''' </summary>
    Private Sub tas_UpdatatePage(ByVal Data As multiswitch_Rev141)
        'Bit 1
        If Not Tasten(1) And (Me.GetBit(Data.KeyPressed, &H80)) Then
            Tasten(1) = True
            If Me.key_Button1MakroEnable.Checked Then
                ' The hardware key path plays the macro with AckKeys True, unlike the play button.
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button1MakroSelect), True)
            End If
            If Me.key_Button1ScriptEnable.Checked Then
                ' The key number also selects the ScriptAbort slot, so key 1's thread goes into
                ' slot 1.
                Me.tas_RunScript(Me.key_Button1ScriptPath.Text, 1)
            End If
            Me.key_Button1.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H80) Then
            Tasten(1) = False
            Me.key_Button1.BackColor = Color.Silver
        End If
        'Bit 2
        If Not Tasten(2) And (Me.GetBit(Data.KeyPressed, &H40)) Then
            Tasten(2) = True
            If Me.key_Button2MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button2MakroSelect), True)
            End If
            If Me.key_Button2ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button2ScriptPath.Text, 2)
            End If
            Me.key_Button2.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H40) Then
            Tasten(2) = False
            Me.key_Button2.BackColor = Color.Silver
        End If
        'Bit 3
        If Not Tasten(3) And (Me.GetBit(Data.KeyPressed, &H20)) Then
            Tasten(3) = True
            If Me.key_Button3MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button3MakroSelect), True)
            End If
            If Me.key_Button3ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button3ScriptPath.Text, 3)
            End If
            Me.key_Button3.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H20) Then
            Tasten(3) = False
            Me.key_Button3.BackColor = Color.Silver
        End If
        'Bit 4
        If Not Tasten(4) And (Me.GetBit(Data.KeyPressed, &H10)) Then
            Tasten(4) = True
            If Me.key_Button4MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button4MakroSelect), True)
            End If
            If Me.key_Button4ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button4ScriptPath.Text, 4)
            End If
            Me.key_Button4.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H10) Then
            Tasten(4) = False
            Me.key_Button4.BackColor = Color.Silver
        End If
        'Bit 5
        If Not Tasten(5) And (Me.GetBit(Data.KeyPressed, &H8)) Then
            Tasten(5) = True
            If Me.key_Button5MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button5MakroSelect), True)
            End If
            If Me.key_Button5ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button5ScriptPath.Text, 5)
            End If
            Me.key_Button5.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H8) Then
            Tasten(5) = False
            Me.key_Button5.BackColor = Color.Silver
        End If
        'Bit 6
        If Not Tasten(6) And (Me.GetBit(Data.KeyPressed, &H4)) Then
            Tasten(6) = True
            If Me.key_Button6MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button6MakroSelect), True)
            End If
            If Me.key_Button6ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button6ScriptPath.Text, 6)
            End If
            Me.key_Button6.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H4) Then
            Tasten(6) = False
            Me.key_Button6.BackColor = Color.Silver
        End If
        'Bit 7
        If Not Tasten(7) And (Me.GetBit(Data.KeyPressed, &H2)) Then
            Tasten(7) = True
            If Me.key_Button7MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button7MakroSelect), True)
            End If
            If Me.key_Button7ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button7ScriptPath.Text, 7)
            End If
            Me.key_Button7.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H2) Then
            Tasten(7) = False
            Me.key_Button7.BackColor = Color.Silver
        End If
        'Bit 8
        If Not Tasten(8) And (Me.GetBit(Data.KeyPressed, &H1)) Then
            Tasten(8) = True
            If Me.key_Button8MakroEnable.Checked Then
                PlayMacro(Me.Cd_MultiswitchData, Me.mak_GetSelectetMakroName(Me.key_Button8MakroSelect), True)
            End If
            If Me.key_Button8ScriptEnable.Checked Then
                Me.tas_RunScript(Me.key_Button8ScriptPath.Text, 8)
            End If
            Me.key_Button8.BackColor = Color.LimeGreen
        ElseIf Not Me.GetBit(Data.KeyPressed, &H1) Then
            Tasten(8) = False
            Me.key_Button8.BackColor = Color.Silver
        End If
    End Sub

#Region " Script Source "

    ''' <summary>
    ''' Same busy wait and lock reset as the script page's stop button. It then aborts slots 1 to 8,
    ''' each in its own Try, so an empty or finished slot does not stop the aborts that follow. Slot
    ''' 0 is not touched.
    ''' </summary>
    Private Sub key_AbortScript_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_AbortScript.Click
        Do
        Loop While Me.Cd_HIDControl.ControlBusy
        Me.ReadLock = False
        Me.Cd_MultiswitchData.ReadLock = False
        For i As Integer = 1 To 8
            Try
                Me.ScriptAbort(i).Abort()
            Catch ex As Exception
            End Try
        Next
    End Sub

    ''' <summary>
    ''' Reads the script file at the moment of the press, so changes on disk take effect on the next
    ''' press. With no path it shows a message and starts nothing. A missing or empty file shows
    ''' GetFileContent's messages, but the thread still starts with empty source. The new thread
    ''' replaces the reference in slot ButtonNumber.
    ''' </summary>
    Private Sub tas_RunScript(ByVal FileName As String, ByVal ButtonNumber As Integer)
        Dim ScriptThread As System.Threading.Thread
        Dim Script As New ScriptRunClass
        If FileName.Length = 0 Then
            System.Windows.Forms.MessageBox.Show("Es wurde keine Script ausgewählt")
            Exit Sub
        End If
        Script.SourceCode = Me.GetFileContent(FileName)
        Script.HIDControl = Me.Cd_HIDControl
        Script.HIDDeviceNumber = Me.Cd_HIDDeviceIndex
        Script.ChangeSourceCode = True
        Script.ReadData = Me.Cd_MultiswitchData
        Script.ReadString = Me.MultiswitchReadString
        ScriptThread = Script.GetThread
        Me.ScriptAbort(ButtonNumber) = ScriptThread
        ScriptThread.Start()
    End Sub

    ''' <summary>
    ''' Handles KeyEventObject.Tastendruck. It sets the shared KeyPressed to a_Keys.NoKey and sends
    ''' the data with the ReadWriteShort transfer type instead of ReadWrite.
    ''' </summary>
    Private Sub tas_AckTastendruck() Handles KeyEventObject.Tastendruck
        Me.Cd_MultiswitchData.KeyPressed = a_Keys.NoKey
        Me.WriteToDevice(Me.Cd_MultiswitchData, multiswitch_Rev141.TransferTypeRegister.ReadWriteShort)
    End Sub

#End Region

#Region " Events "

    ''' <summary>
    ''' ScriptPath is passed ByVal, so assigning it changes only the local copy. The caller gets the
    ''' chosen file only through the return value.
    ''' </summary>
    Private Function tas_OpenScriptFile(ByVal ScriptPath As String) As String
        Dim OpenFileDialog As New OpenFileDialog
        OpenFileDialog.Filter = "Script Datei C-Sharp (*.cs)|*.cs| Script Datei Visual Basic (*.vb)|*.vb"
        OpenFileDialog.FilterIndex = 1
        OpenFileDialog.InitialDirectory = Application.StartupPath & "\script"
        If (OpenFileDialog.ShowDialog() = DialogResult.OK) Then
            If Not OpenFileDialog.FileName Is Nothing Then
                ScriptPath = OpenFileDialog.FileName

            End If
        End If
        ' A cancelled dialog keeps the key's script path.
        Return ScriptPath
    End Function

    ''' <summary>
    ''' Unchecks Box when it is checked. With the handler for key 1, every click on the script
    ''' option, whether it checks or unchecks it, leaves key 1's macro option unchecked.
    ''' </summary>
    Private Sub tas_ProcessCheckBoxes(ByRef BoxClicked As MivoTix.BitButton, ByRef Box As MivoTix.BitButton)
        If Box.Checked Then
            Box.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' The current path is passed in so that a cancelled dialog writes it back unchanged. The same
    ''' holds for keys 2 to 8 below.
    ''' </summary>
    Private Sub key_Button1ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button1ScriptSel.Click
        Me.key_Button1ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button1ScriptPath.Text)
    End Sub

    Private Sub key_Button2ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button2ScriptSel.Click
        Me.key_Button2ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button2ScriptPath.Text)
    End Sub

    Private Sub key_Button3ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button3ScriptSel.Click
        Me.key_Button3ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button3ScriptPath.Text)
    End Sub

    Private Sub key_Button4ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button4ScriptSel.Click
        Me.key_Button4ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button4ScriptPath.Text)
    End Sub

    Private Sub key_Button5ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button5ScriptSel.Click
        Me.key_Button5ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button5ScriptPath.Text)
    End Sub

    Private Sub key_Button6ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button6ScriptSel.Click
        Me.key_Button6ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button6ScriptPath.Text)
    End Sub

    Private Sub key_Button7ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button7ScriptSel.Click
        Me.key_Button7ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button7ScriptPath.Text)
    End Sub

    Private Sub key_Button8ScriptSel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button8ScriptSel.Click
        Me.key_Button8ScriptPath.Text = Me.tas_OpenScriptFile(Me.key_Button8ScriptPath.Text)
    End Sub

    ''' <summary>
    ''' Only key 1's script option is wired to tas_ProcessCheckBoxes here, so for the other keys
    ''' both options can stay checked together.
    ''' </summary>
    Private Sub key_Button1ScriptEnable_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles key_Button1ScriptEnable.Click
        Me.tas_ProcessCheckBoxes(Me.key_Button1ScriptEnable, Me.key_Button1MakroEnable)
    End Sub

#End Region


#End Region


End Class
