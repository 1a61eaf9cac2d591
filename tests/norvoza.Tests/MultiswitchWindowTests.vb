Imports System.IO
Imports norvoza

''' <summary>
''' The multiswitch window's jobs on the sample device alone (the other sample devices are taken
''' away): controls are found by name, handlers are the ones the controls call, and what the device
''' received is read back from multiswitch.out.
''' </summary>
Public Class MultiswitchWindowTests
    Private Devices As String
    Private Main As frm_Main
    Private Win As frm_multiswitch_Rev141

    Private Sub Open()
        If Devices Is Nothing Then
            Devices = ProgramFiles.Prepare()
            For Each other As String In Directory.GetFiles(Devices, "*.dev").Where(Function(f) Not f.EndsWith("multiswitch.dev"))
                File.Delete(other)
            Next
        Else
            ProgramFiles.Restart()
        End If
        Main = New frm_Main
        Main.Show()
        Assert.True(PumpUntil(Function() Main.MdiChildren.Length = 1))
        Win = CType(Main.MdiChildren(0), frm_multiswitch_Rev141)
        Assert.True(PumpUntil(Function() If(Win.MultiswitchReadString, "").Length > 60))
    End Sub

    ''' <summary>The frames the device received, as hex lines; read so that a macro or script thread's write meanwhile goes through.</summary>
    Private Function Frames() As String()
        Dim out As String = Path.Combine(Devices, "multiswitch.out")
        If Not File.Exists(out) Then Return New String() {}
        Using reader As New StreamReader(New FileStream(out, FileMode.Open, FileAccess.Read, FileShare.ReadWrite))
            Return reader.ReadToEnd().Split(New Char() {ChrW(10)}, StringSplitOptions.RemoveEmptyEntries)
        End Using
    End Function

    ''' <summary>Changes one byte of the report the device returns from now on.</summary>
    Private Sub SetReportByte(ByVal index As Integer, ByVal value As Byte)
        Dim dev As String = Path.Combine(Devices, "multiswitch.dev")
        Dim lines() As String = File.ReadAllLines(dev)
        Dim i As Integer = Array.FindIndex(lines, Function(l) l.StartsWith("report="))
        Dim bytes() As String = lines(i).Substring(7).Split(" "c)
        bytes(index) = value.ToString("X2")
        lines(i) = "report=" & String.Join(" ", bytes)
        File.WriteAllLines(dev, lines)
    End Sub

    ''' <summary>The last frame the device received, as bytes.</summary>
    Private Function LastFrame() As Byte()
        Return Frames().Last().Split(" "c).Select(Function(h) Convert.ToByte(h, 16)).ToArray()
    End Function

    <Fact>
    Public Sub ShowsTheDeviceStateOnEveryTab()
        Open()
        Try
            Tab(Win, "dc_Out")
            Assert.True(PumpUntil(Function() Find(Of MivoTix.TextBox)(Win, "led_Pwm1").Text = "26"))
            Assert.Equal({"26", "26", "16", "0"}, {"led_Pwm1", "led_Pwm2", "led_Pwm3", "led_Pwm4"}.Select(Function(n) Find(Of MivoTix.TextBox)(Win, n).Text))
            Assert.Equal("26", Find(Of MivoTix.TextBox)(Win, "amp_Pwm1").Text)
            ' Without jumper J3 the boxes show the status bits (LED 1, 2; amp 1), with it PWM > 0 (LED 3 too).
            Assert.Equal({True, True, False}, {"led_Out1", "led_Out2", "led_Out3"}.Select(Function(n) Find(Of MivoTix.BitButton)(Win, n).Checked))
            Assert.Equal({True, False}, {"amp_Out1", "amp_Out2"}.Select(Function(n) Find(Of MivoTix.BitButton)(Win, n).Checked))
            Assert.True(Find(Of MivoTix.BitButton)(Win, "rel_OnOff").Checked)
            Assert.All({1, 2, 3, 4, 5, 6, 7, 8}, Sub(k) Assert.Equal(Drawing.Color.Silver, Find(Of Button)(Win, "key_Button" & k).BackColor))

            Tab(Win, "dc_Settings")
            Assert.True(PumpUntil(Function() Find(Of MivoTix.Label)(Win, "set_Serial").Text = "01001"))
            Assert.Equal({(1.05).ToString("F2"), (1.41).ToString("F2"), (1.0).ToString("F2"), "0003", "06 / 2007"},
                         {"set_Firmware", "set_Os", "set_Hardware", "set_Flash", "set_Date"}.Select(Function(n) Find(Of MivoTix.Label)(Win, n).Text))
            Assert.Equal("Jumper gesetzt", Find(Of MivoTix.Label)(Win, "set_J3Text").Text)

            Tab(Win, "dc_aquastream")
            Assert.True(PumpUntil(Function() Find(Of MivoTix.TextBox)(Win, "aquastream_Strom1").Text = "500"))
            Assert.Equal({(1.0).ToString("F2"), (12.0).ToString("F2"), (6.0).ToString("F1"), "Status: OK"},
                         {"aquastream_Fw1", "aquastream_Spannung1", "aquastream_Leistung1", "aquastrem_Status1"}.Select(Function(n) Find(Of Control)(Win, n).Text))
            Assert.Equal(50, Find(Of MivoTix.TextBox)(Win, "aquastream_Freq1").ValueInt)
            Assert.Equal(47, Find(Of MivoTix.BarGraph)(Win, "aquastream_Bar1").Value)
            Assert.False(Find(Of GroupBox)(Win, "aquastream_As2Group").Enabled)
            Assert.Equal("Kein aquastream angeschlossen", Find(Of Control)(Win, "aquastrem_Status2").Text)

            SetReportByte(67, &H10)
            Tab(Win, "dc_Settings")
            Assert.True(PumpUntil(Function() Find(Of MivoTix.Label)(Win, "set_J3Text").Text = "Jumper nicht gesetzt"))
            Tab(Win, "dc_Out")
            Assert.True(PumpUntil(Function() Find(Of MivoTix.BitButton)(Win, "led_Out3").Checked))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SwitchesOutputsAndSetsPwmAquastreamAndReadInterval()
        Open()
        Try
            Tab(Win, "dc_Out")
            PumpUntil(Function() Find(Of MivoTix.TextBox)(Win, "led_Pwm1").Text = "26")
            ' LED 4 on: PWM 1Ah and status bit 8 go out in a whole OUTPUT frame (frame byte k = report byte k-1).
            Click(Win, "led_Out4")
            Assert.Equal("67 1A 1A 10 1A 00 00 00 00 1A 00 00 00 00 00 00 00 00 00 0B 01 01 FA FA " & String.Join(" ", Enumerable.Repeat("00", 41)), Frames().Last())
            Type(Win, "led_Pwm2", "13")
            Assert.Equal(13, LastFrame()(2))
            Click(Win, "amp_Out8")
            Assert.Equal({&H67, &H1A, &H81}, {LastFrame()(0), LastFrame()(16), LastFrame()(20)})
            Type(Win, "amp_Pwm1", "5")
            Assert.Equal(5, LastFrame()(9))
            ' Leaving a typed box ends the edit once: one frame goes out, not two.
            Dim sent As Integer = Frames().Length
            Type(Win, "led_Pwm3", "9", enter:=False)
            GetType(Control).GetMethod("OnLeave", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Find(Of MivoTix.TextBox)(Win, "led_Pwm3"), {EventArgs.Empty})
            Assert.Equal({sent + 1, 9}, {Frames().Length, LastFrame()(3)})
            Click(Win, "rel_OnOff")
            Assert.Equal(0, LastFrame()(21))

            Tab(Win, "dc_aquastream")
            Type(Win, "aquastream_Freq1", "47")
            Assert.Equal(50, LastFrame()(22))
            Click(Win, "aquastream_DeaerLabel1")
            Assert.Equal(151, LastFrame()(22))
            Click(Win, "aquastream_StandardfreqLabel1")
            Assert.Equal(250, LastFrame()(22))
            Assert.All(Frames(), Sub(f) Assert.StartsWith("67 ", f))

            Tab(Win, "dc_Settings")
            Type(Win, "set_UsbReadSpeed", "3")
            Assert.Equal(3000, Member(Of Timer)(Win, "ReadTimer").Interval)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecordsListsPlaysAndDeletesAMacro()
        Open()
        Try
            Tab(Win, "dc_Macro")
            Find(Of MivoTix.TextBox)(Win, "mac_MacroName").Text = "blink"
            Find(Of MivoTix.TextBox)(Win, "mac_PlayTime").ValueInt = 5
            Click(Win, "mac_SaveMacro")
            ' The sample device does not take the written outputs into its report, so a later read
            ' would undo them: step 2 is recorded right after the click.
            Tab(Win, "dc_Out")
            Click(Win, "led_Out5")
            Tab(Win, "dc_Macro")
            Click(Win, "mac_SaveMacro")
            Assert.Equal("2", Find(Of MivoTix.Label)(Win, "mac_Step").Text)
            Dim list As ListBox = Find(Of ListBox)(Win, "mac_MacroListBox")
            Assert.Equal({"blink"}, list.Items.Cast(Of DataBaseAccessDeclerations.myMultiswitchMakroList)().Select(Function(m) m.MakroName))

            list.SelectedIndex = 0
            Assert.Equal("blink", Find(Of MivoTix.TextBox)(Win, "mac_PlayMacroName").Text)
            ' A read while a step goes out makes the control busy and drops the step: no reads meanwhile.
            Member(Of Timer)(Win, "ReadTimer").Stop()
            Dim before As Integer = Frames().Length
            Click(Win, "mac_PlayMacro")
            ' Play again while the macro waits out its first step: the running macro is not doubled.
            Assert.True(PumpUntil(Function() Frames().Length = before + 1))
            Click(Win, "mac_PlayMacro")
            PumpUntil(Function() False, 2)
            Assert.Equal(before + 2, Frames().Length)
            ' The steps in order: the device's state (status 03h), then LED 5 on (PWM 1Ah, status 13h).
            Assert.Equal({"67 1A 1A 10 00 00", "67 1A 1A 10 00 1A"}, Frames().Skip(before).Select(Function(f) f.Substring(0, 17)))
            Assert.Equal({&H3, &H13}, Frames().Skip(before).Select(Function(f) Convert.ToInt32(f.Substring(19 * 3, 2), 16)))

            Click(Win, "mac_MacroDelete")
            Assert.Equal(0, list.Items.Count)
            Dim stored As New ArrayList
            frm_Main.DataBaseIntern.MultiswitchGetKeyList(stored)
            Assert.Empty(stored)
        Finally
            Main.Close()
        End Try
    End Sub

    Private Const Relay As String = "WriteData.RelaisStatus = 0; WriteData.LedPwm[8] = 7; Usb.WriteToDevice(UsbAdress, WriteData.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTPUT)); return """";"

    ''' <summary>A C# script file whose StartScript runs the body (Relay: relay off, LED 8 to PWM 7).</summary>
    Private Function ScriptFile(ByVal name As String, ByVal body As String) As String
        Dim script As String = Path.Combine(Devices, name)
        File.WriteAllText(script, "//[C#]" & vbLf &
            "public string StartScript(myTranslationClasses.multiswitch_Rev141 WriteData, ref myTranslationClasses.multiswitch_Rev141 ReadData, MyUSB.HidControl Usb, int UsbAdress) {" & vbLf & body & " }")
        Return script
    End Function

    ''' <summary>Answers the next file dialog as a user does: types the path and presses OK.</summary>
    Private Sub AnswerFileDialog(ByVal file As String)
        Dim answer As New Timer With {.Interval = 100}
        AddHandler answer.Tick, Sub()
                                    Dim dialog As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "DialogForm")
                                    If dialog Is Nothing Then Return
                                    answer.Stop()
                                    dialog.ActiveControl.Text = file
                                    CType(dialog.AcceptButton, Button).PerformClick()
                                End Sub
        answer.Start()
    End Sub

    <Fact>
    Public Sub AKeyPressRunsItsMacroOrScriptAndIsAcknowledged()
        Open()
        Try
            ' Key 1 gets the second of three macros: "b" sets LED 6 to PWM 9.
            Tab(Win, "dc_Macro")
            Find(Of MivoTix.TextBox)(Win, "mac_MacroName").Text = "a"
            Click(Win, "mac_SaveMacro")
            Tab(Win, "dc_Out")
            Type(Win, "led_Pwm6", "9")
            Tab(Win, "dc_Macro")
            Find(Of MivoTix.TextBox)(Win, "mac_MacroName").Text = "b"
            Click(Win, "mac_SaveMacro")
            Tab(Win, "dc_key")
            Find(Of ComboBox)(Win, "key_Button1MakroSelect").SelectedIndex = 1
            Click(Win, "key_Button1MakroEnable")
            Tab(Win, "dc_Macro")
            Find(Of MivoTix.TextBox)(Win, "mac_MacroName").Text = "c"
            Click(Win, "mac_SaveMacro")
            Tab(Win, "dc_key")
            Find(Of MivoTix.TextBox)(Win, "key_Button2ScriptPath").Text = ScriptFile("relay.cs", Relay)
            Click(Win, "key_Button2ScriptEnable")
            Dim before As Integer = Frames().Length

            SetReportByte(65, &HC0)
            Assert.True(PumpUntil(Function() Find(Of Button)(Win, "key_Button1").BackColor = Drawing.Color.LimeGreen))
            Assert.Equal(Drawing.Color.LimeGreen, Find(Of Button)(Win, "key_Button2").BackColor)
            Assert.Equal(Drawing.Color.Silver, Find(Of Button)(Win, "key_Button3").BackColor)
            ' The macro's thread acknowledges and plays macro b; the script writes its frame; the next tick acknowledges.
            Assert.True(PumpUntil(Function() Frames().Skip(before).Count(Function(f) f.StartsWith("63 ")) >= 2 And Frames().Skip(before).Any(Function(f) f.StartsWith("67 ") And f.Substring(8 * 3, 2) = "07"), 20))
            Assert.Contains(Frames().Skip(before), Function(f) f.StartsWith("67 1A 1A 10 00 00 09 00 00 1A"))
            Dim script As String = Frames().Skip(before).Single(Function(f) f.StartsWith("67 ") And f.Substring(8 * 3, 2) = "07")
            Assert.Equal("00", script.Substring(21 * 3, 2))
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>Waits for the message box a script thread shows, closes it and gives its text.</summary>
    Private Function ClosedMessageText() As String
        Dim message As Form = Nothing
        Assert.True(PumpUntil(Function()
                                  message = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm")
                                  Return message IsNot Nothing
                              End Function, 20))
        Dim text As String = Member(Of String)(message, "msgbox_text")
        message.Invoke(New MethodInvoker(AddressOf message.Close))
        Return text
    End Function

    <Fact>
    Public Sub LoadsSavesRunsAndStopsScriptsAndRunsTheAutostartScript()
        Open()
        Try
            Tab(Win, "dc_Script")
            Dim box As RichTextBox = Find(Of RichTextBox)(Win, "scr_ScriptBox")
            Dim looping As String = ScriptFile("loop.cs", "for (int i = 0; i < 200; i++) { Usb.WriteToDevice(UsbAdress, WriteData.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTPUT)); System.Threading.Thread.Sleep(100); } return """";")
            AnswerFileDialog(looping)
            Click(Win, "scr_LoadScript")
            Assert.Equal(looping, Find(Of MivoTix.TextBox)(Win, "scr_ScriptPath").Text)
            Assert.Equal(File.ReadAllText(looping), box.Text)
            Dim copy As String = Path.Combine(Devices, "copy.cs")
            AnswerFileDialog(copy)
            Click(Win, "scr_SaveScript")
            Assert.Equal(box.Text, File.ReadAllText(copy))

            Dim before As Integer = Frames().Length
            Click(Win, "scr_StartScript")
            Assert.True(PumpUntil(Function() Frames().Length > before + 3, 20))
            Click(Win, "scr_StopScript")
            Dim stopped As Integer = Frames().Length
            PumpUntil(Function() False, 1)
            Assert.InRange(Frames().Length, stopped, stopped + 1)

            ' Mono has no VB compiler (vbnc): a VB script ends in the window's compilation message.
            box.Text = "''[VB]" & vbLf & "Public Function StartScript() As String" & vbLf & "End Function"
            Click(Win, "scr_StartScript")
            Assert.StartsWith("Compilation Errors", ClosedMessageText())

            ' A script that fails while it holds the read lock is reported, and reading goes on.
            box.Text = File.ReadAllText(ScriptFile("fails.cs", "ReadData.ReadLock = true; throw new System.Exception(""fails"");"))
            Click(Win, "scr_StartScript")
            Assert.Equal("fails", ClosedMessageText())
            SetReportByte(0, 5)
            Assert.True(PumpUntil(Function() Win.MultiswitchReadString(0) = ChrW(5)))

            AnswerFileDialog(ScriptFile("relay.cs", Relay))
            Click(Win, "scr_LoadScript")
            Click(Win, "scr_AutostartScipt")
        Finally
            Main.Close()
        End Try
        ' Started again, the window runs the autostart script.
        Dim last As Integer = Frames().Length
        Open()
        Try
            Assert.True(PumpUntil(Function() Frames().Skip(last).Any(Function(f) f.Substring(8 * 3, 2) = "07"), 20))
            Assert.True(Find(Of MivoTix.BitButton)(Win, "scr_AutostartScipt").Checked)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SavesToTheDeviceResetsTheDisplayAndRestoresSettingsAndLayout()
        Open()
        Try
            Handle(Win, "mnu_MultiswitchSaveData_Activate")
            Assert.Equal("66 1A 1A 10 00 00 00 00 00 1A 00 00 00 00 00 00 00 00 00 03 01 01 FA FA " & String.Join(" ", Enumerable.Repeat("00", 41)), Frames().Last())
            Dim designer As TabPage = Win.DocumentContainer.SelectedTab
            Tab(Win, "dc_Macro")
            Handle(Win, "mnu_DisplayDefault_Activate")
            Assert.Same(designer, Win.DocumentContainer.SelectedTab)

            Tab(Win, "dc_Settings")
            Type(Win, "set_UsbReadSpeed", "5")
            Tab(Win, "dc_key")
            Find(Of MivoTix.TextBox)(Win, "key_Button3ScriptPath").Text = "k3.cs"
            Click(Win, "key_Button3ScriptEnable")
            Win.Size = New Drawing.Size(600, 450)
            Tab(Win, "dc_aquastream")
        Finally
            Main.Close()
        End Try
        Dim last As Integer = Frames().Length
        Open()
        Try
            ' The outputs go back to the state last read, in one whole frame.
            Assert.True(PumpUntil(Function() Frames().Length > last))
            Assert.Equal("67 1A 1A 10 00 00 00 00 00 1A 00 00 00 00 00 00 00 00 00 03 01 01 FA FA " & String.Join(" ", Enumerable.Repeat("00", 41)), Frames()(last))
            Assert.Equal("dc_aquastream", Win.DocumentContainer.SelectedTab.Controls(0).Name)
            Assert.Equal(5, Find(Of MivoTix.TextBox)(Win, "set_UsbReadSpeed").ValueInt)
            Assert.Equal(5000, Member(Of Timer)(Win, "ReadTimer").Interval)
            Assert.Equal("k3.cs", Find(Of MivoTix.TextBox)(Win, "key_Button3ScriptPath").Text)
            Assert.True(Find(Of MivoTix.BitButton)(Win, "key_Button3ScriptEnable").Checked)
            Assert.Equal(New Drawing.Size(600, 450), Win.Size)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub FlashingSendsASignedFirmwareInFramesAndRescans()
        Open()
        Try
            ' OS and firmware 1.00-2.00, hardware 1.00, vendor 0C70, product 1002, big endian.
            Dim image(&HFFFF) As Byte
            Array.Copy(New Byte() {0, 100, 0, 200, 0, 100, 0, 200, 0, 100, 0, 100, 0, 142, CByte(AscW("M"c)), &HC, &H70, &H10, &H2}, image, 19)
            Dim afd4 As String = Path.Combine(Devices, "update.afd4")
            ProgramFiles.WriteFirmware(image, afd4)
            Dim flashes As Action = Sub()
                                        AnswerFileDialog(afd4)
                                        Handle(Win, "mnu_flash_Activate")
                                    End Sub
            ' A file cut before its hash is refused, and nothing is written.
            Dim signed() As Byte = File.ReadAllBytes(afd4)
            File.WriteAllBytes(afd4, signed.Take(signed.Length - 64).ToArray())
            Dim before As Integer = Frames().Length
            ProgramFiles.AnswerOk(flashes)
            Assert.Equal(before, Frames().Length)
            File.WriteAllBytes(afd4, signed)
            ' A failed unlock, or a block that fails again on its retry, stops the flash.
            Dim out As String = Path.Combine(Devices, "multiswitch.out")
            Assert.Equal(1, ProgramFiles.WritesOfAFailingFlash(Win, out, 0, flashes))
            Assert.Equal(3, ProgramFiles.WritesOfAFailingFlash(Win, out, 1, flashes))
            before = Frames().Length
            ProgramFiles.AnswerOk(flashes)
            ' The unlock frame, 56 blocks of 64 bytes from DC00h, then the reset.
            Dim sent() As String = Frames().Skip(before).ToArray()
            Assert.Equal(57, sent.Count(Function(f) f.StartsWith("64 ")))
            Assert.StartsWith("64 56 69 23 AE E3 6C 19 99", sent(0))
            Assert.StartsWith("65", sent(57))
            ' FlashenBeendet runs the main window's rescan, which builds a new window.
            Assert.True(PumpUntil(Function() Win.IsDisposed AndAlso Main.MdiChildren.OfType(Of frm_multiswitch_Rev141)().Any()))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ServesTheUsbDeviceToANetworkDeviceWindow()
        Open()
        Main.Close()
        Dim records() As DataBaseAccessDeclerations.myDeviceDataStruct = Nothing
        frm_Main.DataBaseIntern.GetDevicesToShow(records)
        Dim usb As DataBaseAccessDeclerations.myDeviceDataStruct = records(0)
        usb.NetworkAccess = True
        usb.NetworkWriteAccess = True
        usb.NetworkSendPort = 48000
        usb.NetworkRecivePort = 48001
        frm_Main.DataBaseIntern.UpdateDeviceInformation(usb)
        Dim net As DataBaseAccessDeclerations.myDeviceDataStruct = usb
        net.DeviceType = 2
        net.DeviceConnection = "Network"
        net.DeviceConnectionString = "127.0.0.1"
        frm_Main.DataBaseIntern.AddDeviceInformation(net)
        frm_Main.DataBaseIntern.GetDeviceInformationByConnectionType(2, records)
        net = records(0)

        Open()
        ' The network device's window, made as the main window makes it once the server answers.
        Win = New frm_multiswitch_Rev141 With {.MdiParent = Main}
        Win.DeviceData = net
        Win.Show()
        Try
            Assert.True(PumpUntil(Function() If(Win.MultiswitchReadString, "").Length > 60))
            Tab(Win, "dc_Settings")
            Assert.True(PumpUntil(Function() Find(Of MivoTix.Label)(Win, "set_Serial").Text = "01001"))
            Tab(Win, "dc_Out")
            Click(Win, "led_Out4")
            ' The server writes the client's frame to the device on its next tick.
            Assert.True(PumpUntil(Function() Frames().Any(Function(f) f.StartsWith("67 1A 1A 10 1A 00 00 00 00 1A 00 00 00 00 00 00 00 00 00 0B 01 01"))))
            ' Closed, the window polls no more, though its focused box wrote once more on leaving.
            Win.Close()
            Assert.False(Member(Of Timer)(Win, "ReadTimer").Enabled)
            PumpUntil(Function() False, 1)
        Finally
            Main.Close()
        End Try
    End Sub
End Class
