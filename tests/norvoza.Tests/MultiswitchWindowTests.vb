Imports System.IO
Imports System.Reflection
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
        End If
        Main = New frm_Main
        Main.Show()
        Assert.True(PumpUntil(Function() Main.MdiChildren.Length = 1))
        Win = CType(Main.MdiChildren(0), frm_multiswitch_Rev141)
        Assert.True(PumpUntil(Function() If(Win.MultiswitchReadString, "").Length > 60))
    End Sub

    Private Function Ctl(Of T As Control)(ByVal name As String) As T
        Return CType(Win.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>A private field of the window (WithEvents fields are properties).</summary>
    Private Function Field(ByVal name As String) As Object
        Dim f As FieldInfo = GetType(frm_multiswitch_Rev141).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance)
        If f Is Nothing Then Return GetType(frm_multiswitch_Rev141).GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Win)
        Return f.GetValue(Win)
    End Function

    ''' <summary>Calls a handler of the window as its control does.</summary>
    Private Sub Handler(ByVal name As String)
        GetType(frm_multiswitch_Rev141).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance Or BindingFlags.Public).Invoke(Win, {Nothing, EventArgs.Empty})
    End Sub

    Private Sub Tab(ByVal name As String)
        Ctl(Of TD.SandDock.DockControl)(name).Activate()
        Application.DoEvents()
    End Sub

    ''' <summary>Types the value into the box and presses Enter.</summary>
    Private Sub Type(ByVal box As String, ByVal value As String)
        Dim b As MivoTix.TextBox = Ctl(Of MivoTix.TextBox)(box)
        b.Text = value
        GetType(MivoTix.TextBox).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(b, {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>The frames the device received, as hex lines.</summary>
    Private Function Frames() As String()
        Dim out As String = Path.Combine(Devices, "multiswitch.out")
        Return If(File.Exists(out), File.ReadAllLines(out), New String() {})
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

    Private Sub Click(ByVal name As String)
        Ctl(Of Button)(name).PerformClick()
    End Sub

    <Fact>
    Public Sub ShowsTheDeviceStateOnEveryTab()
        Open()
        Try
            Tab("dc_Out")
            Assert.True(PumpUntil(Function() Ctl(Of MivoTix.TextBox)("led_Pwm1").Text = "26"))
            Assert.Equal({"26", "26", "16", "0"}, {"led_Pwm1", "led_Pwm2", "led_Pwm3", "led_Pwm4"}.Select(Function(n) Ctl(Of MivoTix.TextBox)(n).Text))
            Assert.Equal("26", Ctl(Of MivoTix.TextBox)("amp_Pwm1").Text)
            ' Without jumper J3 the boxes show the status bits (LED 1, 2; amp 1), with it PWM > 0 (LED 3 too).
            Assert.Equal({True, True, False}, {"led_Out1", "led_Out2", "led_Out3"}.Select(Function(n) Ctl(Of MivoTix.BitButton)(n).Checked))
            Assert.Equal({True, False}, {"amp_Out1", "amp_Out2"}.Select(Function(n) Ctl(Of MivoTix.BitButton)(n).Checked))
            Assert.True(Ctl(Of MivoTix.BitButton)("rel_OnOff").Checked)
            Assert.All({1, 2, 3, 4, 5, 6, 7, 8}, Sub(k) Assert.Equal(Drawing.Color.Silver, Ctl(Of Button)("key_Button" & k).BackColor))

            Tab("dc_Settings")
            Assert.True(PumpUntil(Function() Ctl(Of MivoTix.Label)("set_Serial").Text = "01001"))
            Assert.Equal({(1.05).ToString("F2"), (1.41).ToString("F2"), (1.0).ToString("F2"), "0003", "06 / 2007"},
                         {"set_Firmware", "set_Os", "set_Hardware", "set_Flash", "set_Date"}.Select(Function(n) Ctl(Of MivoTix.Label)(n).Text))
            Assert.Equal("Jumper gesetzt", Ctl(Of MivoTix.Label)("set_J3Text").Text)

            Tab("dc_aquastream")
            Assert.True(PumpUntil(Function() Ctl(Of MivoTix.TextBox)("aquastream_Strom1").Text = "500"))
            Assert.Equal({(1.0).ToString("F2"), (12.0).ToString("F2"), (6.0).ToString("F1"), "Status: OK"},
                         {"aquastream_Fw1", "aquastream_Spannung1", "aquastream_Leistung1", "aquastrem_Status1"}.Select(Function(n) Ctl(Of Control)(n).Text))
            Assert.Equal(50, Ctl(Of MivoTix.TextBox)("aquastream_Freq1").ValueInt)
            Assert.Equal(47, Ctl(Of MivoTix.BarGraph)("aquastream_Bar1").Value)
            Assert.False(Ctl(Of GroupBox)("aquastream_As2Group").Enabled)
            Assert.Equal("Kein aquastream angeschlossen", Ctl(Of Control)("aquastrem_Status2").Text)

            SetReportByte(67, &H10)
            Tab("dc_Settings")
            Assert.True(PumpUntil(Function() Ctl(Of MivoTix.Label)("set_J3Text").Text = "Jumper nicht gesetzt"))
            Tab("dc_Out")
            Assert.True(PumpUntil(Function() Ctl(Of MivoTix.BitButton)("led_Out3").Checked))
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub SwitchesOutputsAndSetsPwmAquastreamAndReadInterval()
        Open()
        Try
            Tab("dc_Out")
            PumpUntil(Function() Ctl(Of MivoTix.TextBox)("led_Pwm1").Text = "26")
            ' LED 4 on: PWM 1Ah and status bit 8 go out in a whole OUTPUT frame (frame byte k = report byte k-1).
            Click("led_Out4")
            Assert.Equal("67 1A 1A 10 1A 00 00 00 00 1A 00 00 00 00 00 00 00 00 00 0B 01 01 FA FA " & String.Join(" ", Enumerable.Repeat("00", 41)), Frames().Last())
            Type("led_Pwm2", "13")
            Assert.Equal(13, LastFrame()(2))
            Click("amp_Out8")
            Assert.Equal({&H67, &H1A, &H81}, {LastFrame()(0), LastFrame()(16), LastFrame()(20)})
            Type("amp_Pwm1", "5")
            Assert.Equal(5, LastFrame()(9))
            Click("rel_OnOff")
            Assert.Equal(0, LastFrame()(21))

            Tab("dc_aquastream")
            Type("aquastream_Freq1", "47")
            Assert.Equal(50, LastFrame()(22))
            Click("aquastream_DeaerLabel1")
            Assert.Equal(151, LastFrame()(22))
            Click("aquastream_StandardfreqLabel1")
            Assert.Equal(250, LastFrame()(22))
            Assert.All(Frames(), Sub(f) Assert.StartsWith("67 ", f))

            Tab("dc_Settings")
            Type("set_UsbReadSpeed", "3")
            Assert.Equal(3000, CType(Field("ReadTimer"), Timer).Interval)
        Finally
            Main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RecordsListsPlaysAndDeletesAMacro()
        Open()
        Try
            Tab("dc_Macro")
            Ctl(Of MivoTix.TextBox)("mac_MacroName").Text = "blink"
            Click("mac_SaveMacro")
            ' The sample device does not take the written outputs into its report, so a later read
            ' would undo them: step 2 is recorded right after the click.
            Tab("dc_Out")
            Click("led_Out5")
            Tab("dc_Macro")
            Click("mac_SaveMacro")
            Assert.Equal("2", Ctl(Of MivoTix.Label)("mac_Step").Text)
            Dim list As ListBox = Ctl(Of ListBox)("mac_MacroListBox")
            Assert.Equal({"blink"}, list.Items.Cast(Of DataBaseAccessDeclerations.myMultiswitchMakroList)().Select(Function(m) m.MakroName))

            list.SelectedIndex = 0
            Assert.Equal("blink", Ctl(Of MivoTix.TextBox)("mac_PlayMacroName").Text)
            Dim before As Integer = Frames().Length
            Click("mac_PlayMacro")
            Assert.True(PumpUntil(Function() Frames().Length = before + 2))
            ' The steps in order: the device's state (status 03h), then LED 5 on (PWM 1Ah, status 13h).
            Assert.Equal({"67 1A 1A 10 00 00", "67 1A 1A 10 00 1A"}, Frames().Skip(before).Select(Function(f) f.Substring(0, 17)))
            Assert.Equal({&H3, &H13}, Frames().Skip(before).Select(Function(f) Convert.ToInt32(f.Substring(19 * 3, 2), 16)))

            Click("mac_MacroDelete")
            Assert.Equal(0, list.Items.Count)
            Dim stored As New ArrayList
            frm_Main.DataBaseIntern.MultiswitchGetKeyList(stored)
            Assert.Empty(stored)
        Finally
            Main.Close()
        End Try
    End Sub

    ''' <summary>A C# script that switches the relay off and LED 8 to PWM 7 through the window's HID control.</summary>
    Private Function ScriptFile() As String
        Dim script As String = Path.Combine(Devices, "relay.cs")
        File.WriteAllText(script, "//[C#]" & vbLf &
            "public string StartScript(myTranslationClasses.multiswitch_Rev141 WriteData, ref myTranslationClasses.multiswitch_Rev141 ReadData, MyUSB.HidControl Usb, int UsbAdress) {" & vbLf &
            "  WriteData.RelaisStatus = 0; WriteData.LedPwm[8] = 7;" & vbLf &
            "  Usb.WriteToDevice(UsbAdress, WriteData.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTPUT));" & vbLf &
            "  return """"; }")
        Return script
    End Function

    <Fact>
    Public Sub AKeyPressRunsItsMacroOrScriptAndIsAcknowledged()
        Open()
        Try
            Tab("dc_Macro")
            Ctl(Of MivoTix.TextBox)("mac_MacroName").Text = "key"
            Click("mac_SaveMacro")
            Tab("dc_key")
            Ctl(Of ComboBox)("key_Button1MakroSelect").SelectedIndex = 0
            Click("key_Button1MakroEnable")
            Ctl(Of MivoTix.TextBox)("key_Button2ScriptPath").Text = ScriptFile()
            Click("key_Button2ScriptEnable")
            Dim before As Integer = Frames().Length

            SetReportByte(65, &HC0)
            Assert.True(PumpUntil(Function() Ctl(Of Button)("key_Button1").BackColor = Drawing.Color.LimeGreen))
            Assert.Equal(Drawing.Color.LimeGreen, Ctl(Of Button)("key_Button2").BackColor)
            Assert.Equal(Drawing.Color.Silver, Ctl(Of Button)("key_Button3").BackColor)
            ' The macro's thread acknowledges and plays its step; the script writes its frame; the next tick acknowledges.
            Assert.True(PumpUntil(Function() Frames().Skip(before).Count(Function(f) f.StartsWith("63 ")) >= 2 And Frames().Skip(before).Any(Function(f) f.StartsWith("67 ") And f.Substring(8 * 3, 2) = "07"), 20))
            Dim macroStep As String = "67 1A 1A 10 00 00 00 00 00 1A 00 00 00 00 00 00 00 00 00 03 01 01"
            Assert.Contains(Frames().Skip(before), Function(f) f.StartsWith(macroStep))
            Dim script As String = Frames().Skip(before).Single(Function(f) f.StartsWith("67 ") And f.Substring(8 * 3, 2) = "07")
            Assert.Equal("00", script.Substring(21 * 3, 2))
        Finally
            Main.Close()
        End Try
    End Sub
End Class
