Imports System.IO
Imports System.Reflection
Imports System.Xml.Linq
Imports norvoza
Imports norvoza.DataBaseAccessDeclerations

''' <summary>
''' The tubemeter window with the sample device (stubs/devices/tubemeter.dev): level 65 %, average
''' 64 %, 34 mm, wave 3 %, raw 512, Config LEVEL_VIEW_MM, OS 1.05, firmware 1.02, hardware 1.00,
''' serial 2002, flash counter 1, made 03/2008.
''' </summary>
Public Class TubemeterWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Captured when the test class is built, before Start switches the thread to de-DE, so Dispose
    ''' can restore the runner's culture; expected texts such as "1,02" and "Gefundene Datensätze"
    ''' depend on that German formatting.
    ''' </summary>
    Private ReadOnly Culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
    ''' <summary>
    ''' Folder that ProgramFiles.Prepare returns for the sample device files. LastFrame and the
    ''' flash and network tests read tubemeter.out from it, so it must be set before they run.
    ''' </summary>
    Private Devices As String
    Private Main As frm_Main
    ''' <summary>
    ''' The tubemeter MDI child found by Start. The layout test and the flash test replace or lose
    ''' it when the window is closed and built again.
    ''' </summary>
    Private Win As frm_tubemeter_Rev1

    ''' <summary>Starts the program as StartUp.Main does and waits until the window shows a report.</summary>
    Private Sub Start(Optional ByVal prepare As Boolean = True)
        ' Set before any form is created so that numbers and dates in the window format with a
        ' decimal comma.
        Threading.Thread.CurrentThread.CurrentCulture = Globalization.CultureInfo.CreateSpecificCulture("de-DE")
        ' The network test passes False because it fills the device database itself before
        ' starting and must keep those records.
        If prepare Then Devices = ProgramFiles.Prepare()
        Main = New frm_Main
        Main.Show()
        ' The child window is not read straight away from MdiChildren; the test waits until it
        ' appears after Main has shown.
        Assert.True(PumpUntil(Function() Main.MdiChildren.OfType(Of frm_tubemeter_Rev1)().Any()))
        ' Single fails if more than one tubemeter window is open, which keeps Win unambiguous.
        Win = Main.MdiChildren.OfType(Of frm_tubemeter_Rev1)().Single()
        ' The average label showing "64 %" is the sign that the first report of the sample device
        ' has been processed; every test relies on this before it reads other controls.
        Assert.True(PumpUntil(Function() Find(Of MivoTix.Label)(Win, "tubemeter_BarLevelPercentValueAvg").Text = "64 %"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Main is Nothing if Start never reached the form's creation. Closing the MDI parent also
        ' closes its child windows.
        If Main IsNot Nothing Then Main.Close()
        Threading.Thread.CurrentThread.CurrentCulture = Culture
    End Sub

    Private Function LastFrame() As String
        ' Each frame sent to the device is one line of tubemeter.out, so the last line is the most
        ' recent frame.
        Return File.ReadAllLines(Path.Combine(Devices, "tubemeter.out")).Last()
    End Function

    ''' <summary>A DATA frame: type 1, RWBuffer, Config, RWData as the sample device holds them.</summary>
    Private Shared Function DataFrame(ByVal config As Byte) As String
        ' Builds 27 space-separated bytes: type 01, sixteen zero bytes, the config byte, then nine
        ' zero bytes. X2 gives two uppercase hex digits, so DataFrame(&H6) has "06" as its
        ' eighteenth byte.
        Return "01 " & String.Join(" ", Enumerable.Repeat("00", 16)) & " " & config.ToString("X2") & " " & String.Join(" ", Enumerable.Repeat("00", 9))
    End Function

    Private Function LogRows() As myTubemeterRev1LogData()
        Dim rows() As myTubemeterRev1LogData = Nothing
        ' The range spans one year on each side of now, so it covers every row these tests add.
        ' The oldest of those rows is ten days old.
        frm_Main.DataBase.TubemeterGetLogdataBySerial(Win.DeviceData.DeviceID, Date.Now.AddYears(-1), Date.Now.AddYears(1), rows)
        ' If the query leaves rows at Nothing, an empty array is returned so that Length and LINQ
        ' calls still work.
        Return If(rows, {})
    End Function

    ''' <summary>A log row of the sample device's values at the given time, written as TubemeterAddLogdata writes one.</summary>
    Private Sub AddLogRow(ByVal time As Date)
        Dim table As New DataTable
        Dim adapter As New OleDb.OleDbDataAdapter(New OleDb.OleDbCommand With {.CommandText = "SELECT * FROM [tbltubemeter_Rev1_Logdata]",
            .Connection = New OleDb.OleDbConnection("Data Source=" & Path.Combine(Application.StartupPath, "database", "norvoza.mdb"))})
        ' FillSchema gives the table the log table's columns in their order, which is what lets
        ' Rows.Add below pass its values by position.
        adapter.FillSchema(table, SchemaType.Source)
        ' The command builder derives the INSERT from the SELECT. Brackets quote the table and
        ' column names.
        Dim builder As New OleDb.OleDbCommandBuilder(adapter) With {.QuotePrefix = "[", .QuoteSuffix = "]"}
        ' The first column is left as Nothing. The row then holds the time, the device ID and the
        ' sample values: level 65, average 64, mm 34, wave 3, raw 512.
        table.Rows.Add(Nothing, time, Win.DeviceData.DeviceID, 65, 64, 34, 3, 512)
        adapter.Update(table)
    End Sub

    <Fact>
    Public Sub LevelBarsAndDeviceInformationShowTheReport()
        Start()
        ' The percent bar takes the average of 64, not the level of 65.
        Assert.Equal({64, 34, 3}, {Find(Of MivoTix.BarGraph)(Win, "tubemeter_BarLevelPercentAvg").Value, Find(Of MivoTix.BarGraph)(Win, "tubemeter_BarLevelmm").Value, Find(Of MivoTix.BarGraph)(Win, "tubemeter_BarMove").Value})
        Assert.Equal({"64 %", "34 mm", "3 %"}, {"tubemeter_BarLevelPercentValueAvg", "tubemeter_BarLevelmmValue", "tubemeter_BarMoveLabel"}.Select(Function(n) Find(Of MivoTix.Label)(Win, n).Text))
        ' German culture gives "1,02". The serial is padded to five digits, the flash counter to
        ' four, and the date reads month / year.
        Assert.Equal({"1,02", "1,05", "1,00", "02002", "0001", "03 / 2008"},
                     {"disp_TmFirmware", "disp_TmOs", "disp_TmHardware", "disp_TmSerial", "disp_TmFlash", "disp_TmDate"}.Select(Function(n) Find(Of MivoTix.Label)(Win, n).Text))
    End Sub

    <Fact>
    Public Sub LedBlinkWritesTheDeviceRegisterWithTheLedBit()
        Start()
        ' On opening, the saved LED setting (on by default) goes out with the register the device holds.
        Assert.Equal(DataFrame(&H6), File.ReadAllLines(Path.Combine(Devices, "tubemeter.out")).First())
        ' The sample device keeps reporting its LED off.
        Assert.True(PumpUntil(Function() Not Find(Of MivoTix.BitButton)(Win, "tubemeter_LedBlink").Checked))
        Click(Win, "tubemeter_LedBlink")
        ' The device reports its LED off, so the button starts unchecked. Its first click checks
        ' it and sends 06, and the second click sends 02. Those two values differ only in bit 04h.
        Assert.Equal(DataFrame(&H6), LastFrame())
        Click(Win, "tubemeter_LedBlink")
        Assert.Equal(DataFrame(&H2), LastFrame())
    End Sub

    <Fact>
    Public Sub LoggingStoresTheReportEachLogIntervalWhileSwitchedOn()
        Start()
        Tab(Win, "dc_trace")
        ' Reports arrive while the user types; they leave the box alone.
        Type(Win, "trace_LogInterval", "1", 2)
        Type(Win, "trace_ReadInterval", "2")
        Click(Win, "trace_LogEnable")
        Dim records() As myDeviceDataStruct = Nothing
        ' The intervals and the logging switch are stored with the device record, so they are read
        ' back from the internal database here rather than from the window.
        frm_Main.DataBaseIntern.GetDevicesToShow(records)
        Dim record As myDeviceDataStruct = records.Single(Function(r) r.DeviceID = Win.DeviceData.DeviceID)
        Assert.Equal({2, 1}, {record.DeviceReadTimer, record.DeviceLoggingTimer})
        Assert.True(record.DeviceLogging)

        ' At least two rows are needed before the spacing between them can be measured.
        Assert.True(PumpUntil(Function() LogRows().Length >= 2))
        ' Rows come one second apart, not the default five.
        Dim times() As Date = LogRows().Select(Function(r) r.Zeit).OrderBy(Function(t) t).ToArray()
        ' The 0–3 second range allows for timer jitter but rules out the default interval of five
        ' seconds.
        Assert.InRange((times(1) - times(0)).TotalSeconds, 0, 3)
        Dim row As myTubemeterRev1LogData = LogRows().First()
        ' A stored row holds the same values as the sample report.
        Assert.Equal({65, 64, 34, 3, 512}, {row.Level, row.LevelAvg, row.LevelMm, row.LevelWave, row.RawLevel})

        Click(Win, "trace_LogEnable")
        Dim count As Integer = LogRows().Length
        ' A condition that is never true keeps PumpUntil pumping for its whole wait of two
        ' seconds. After logging is switched off, no row may be added in that time.
        PumpUntil(Function() False, 2)
        Assert.Equal(count, LogRows().Length)
    End Sub

    <Fact>
    Public Sub TraceChartShowsTheLoggedRowsOfTheChosenRange()
        Start()
        ' A row that is one day old lies outside the chosen range; the two rows from the last 30
        ' seconds lie inside it.
        AddLogRow(Date.Now.AddDays(-1))
        AddLogRow(Date.Now.AddSeconds(-30))
        AddLogRow(Date.Now.AddSeconds(-20))
        Tab(Win, "dc_trace")
        Find(Of DateTimePicker)(Win, "trace_StartDateSelect").Value = Date.Now.AddMinutes(-1)
        Type(Win, "trace_StartTimeSelect", Date.Now.AddMinutes(-1).ToString("H:mm"))
        ' The time is typed without seconds, and the box must show it as hh:mm:00.
        Assert.Matches("^\d\d:\d\d:00$", Find(Of MivoTix.TextBox)(Win, "trace_StartTimeSelect").Text)
        Click(Win, "trace_NowEnable")
        ' "Now" fills the end time with the current time. The wait lasts until the box has left
        ' its default of 00:00:00.
        Assert.True(PumpUntil(Function() Find(Of MivoTix.TextBox)(Win, "trace_EndTimeSelect").Text <> "00:00:00"))
        Click(Win, "trace_Refresh")
        Assert.Equal("Gefundene Datensätze: 2", Find(Of MivoTix.Label)(Win, "trace_FoundDataSets").Text)
        Dim series = Find(Of C1.Win.C1Chart.C1Chart)(Win, "trace_Chart1").ChartGroups.Group0.ChartData.SeriesList
        ' Reads the Values array of a chart data object through Member.
        Dim values = Function(a As Object) Member(Of Double())(a, "Values")
        ' Series 0, 1 and 2 hold the average, the level and the wave, with one point for each of
        ' the two rows found: 64,64 then 65,65 then 3,3.
        Assert.Equal({64.0, 64.0, 65.0, 65.0, 3.0, 3.0}, {0, 1, 2}.SelectMany(Function(i) values(series(i).Y)))
        ' The X data holds one time per found row.
        Assert.Equal(2, values(series(0).X).Length)
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheRowsOlderThanTheChosenDays()
        Start()
        ' The row that is ten days old is older than the five days typed below and is deleted. The
        ' rows from three days ago and from now remain.
        AddLogRow(Date.Now.AddDays(-10))
        AddLogRow(Date.Now.AddDays(-3))
        AddLogRow(Date.Now)
        Tab(Win, "dc_trace")
        Type(Win, "trace_DeleteTime", "5")
        Click(Win, "trace_Delete")
        Assert.Equal(2, LogRows().Length)
        ' Every remaining row must be newer than now minus five days.
        Assert.True(LogRows().All(Function(r) r.Zeit > Date.Now.AddDays(-5)))
    End Sub

    <Fact>
    Public Sub LevelAlarmMarksTheBarSoundsAndCountsDownToTheShutdownCall()
        Start()
        ' PlaySound runs on a thread of its own and winmm.dll is missing here: its exception would end
        ' the test host. With the player marked busy, Wave drops the request at its call.
        Dim player As Object = Member(Of Object)(Member(Of Object)(Win, "Sound"), "PlayWave")
        ' Sets the player's public ThreadBusyState field through reflection on the object found by
        ' Member.
        player.GetType().GetField("ThreadBusyState").SetValue(player, True)
        Tab(Win, "dc_Alarm")
        Click(Win, "alarm_SoundActivate")
        Type(Win, "alarm_AlarmLevel", "70")
        Dim bar As MivoTix.BarGraph = Find(Of MivoTix.BarGraph)(Win, "alarm_LevelBar")
        ' A level of 70 lies above the reported 64 %, and the alarm is expected to start. The
        ' maximum wait is three seconds.
        Assert.True(PumpUntil(Function() CBool(Member(Of Object)(Win, "AlarmPlayFlag")), 3))
        ' Marker3 stands at the alarm level, and the bar shows the average.
        Assert.Equal({64, 70}, {bar.Value, bar.Marker3.MarkerPos})
        Assert.Equal("64 %", Find(Of MivoTix.Label)(Win, "alarm_LevelValue").Text)
        Click(Win, "alarm_SoundAck")
        ' Acknowledging sets the flag at once, with no wait.
        Assert.True(CBool(Member(Of Object)(Win, "QuittierenFlag")))
        Type(Win, "alarm_AlarmLevel", "30")
        ' Lowering the level to 30 ends the alarm, which must clear both the alarm flag and the
        ' acknowledgement.
        Assert.True(PumpUntil(Function() Not CBool(Member(Of Object)(Win, "QuittierenFlag")) AndAlso Not CBool(Member(Of Object)(Win, "AlarmFlag")), 3))
        ' No countdown runs because the shutdown option has not been chosen yet.
        Assert.Equal(0, Member(Of Object)(Win, "CntPcOff"))

        ' The countdown ends in ExitWindows, whose Windows API is missing here; the timer lets the
        ' exception through (Mono ends the program with it).
        Type(Win, "alarm_PcDownTime", "1")
        Click(Win, "alarm_ChkPcOff")
        Type(Win, "alarm_AlarmLevel", "70")
        ' The five-second pump gives a countdown with down time 1 the time to run out.
        ' Record.Exception catches whatever escapes the message loop.
        Dim shutdown As Exception = Record.Exception(Sub() PumpUntil(Function() False, 5))
        ' The ?. operator still yields a failure message when nothing was thrown.
        Assert.True(TypeOf shutdown Is DllNotFoundException OrElse TypeOf shutdown Is EntryPointNotFoundException, shutdown?.ToString())
        Assert.Contains("WindowsController.ExitWindows", shutdown.StackTrace)
        ' Suspended, the countdown stays at 0.
        Click(Win, "alarm_AckDown")
        ' After the suspension, three seconds of pumping must throw nothing.
        Assert.Null(Record.Exception(Sub() PumpUntil(Function() False, 3)))
    End Sub

    <Fact>
    Public Sub XmlSnapshotIsWrittenEachExportInterval()
        Start()
        Dim file As String = Path.Combine(Devices, "snapshot.xml")
        Tab(Win, "dc_Xml")
        Find(Of MivoTix.TextBox)(Win, "xml_ExportFilePath").Text = file
        Type(Win, "xml_ExportTime", "1")
        Click(Win, "xml_ExportEnable")
        ' The first file proves that the export has started. Deleting it and waiting for it again
        ' proves that the export repeats.
        Assert.True(PumpUntil(Function() IO.File.Exists(file), 2))
        IO.File.Delete(file)
        Assert.True(PumpUntil(Function() IO.File.Exists(file), 2))
        Dim data As XElement = XElement.Load(file).Element("tubemeterLogData")
        ' The names encode each space as _x0020_, the XML name encoding used for column names that
        ' contain spaces.
        Assert.Equal({"65", "64", "34", "3", "512"}, {"Level", "Average_x0020_Level", "Level_x0020_in_x0020_mm", "Wave_x0020_level", "Rawdata"}.Select(Function(n) data.Element(n).Value))
        ' A closed window writes no more.
        Win.Close()
        IO.File.Delete(file)
        ' PumpUntil returns False when its condition stays false for the whole wait, so no file
        ' may appear after the close.
        Assert.False(PumpUntil(Function() IO.File.Exists(file), 2))
    End Sub

    <Fact>
    Public Sub XmlExportWritesTheLoggedRowsOfTheXmlRange()
        Start()
        ' Midnight two days ago falls before the range that starts yesterday at 6:00. Yesterday at
        ' noon and ten seconds ago fall inside it.
        AddLogRow(Date.Today.AddDays(-2))
        AddLogRow(Date.Today.AddDays(-1).AddHours(12))
        AddLogRow(Date.Now.AddSeconds(-10))
        Dim file As String = Path.Combine(Devices, "range.xml")
        Tab(Win, "dc_Xml")
        Find(Of DateTimePicker)(Win, "xml_StartDateSelect").Value = Date.Today.AddDays(-1)
        Type(Win, "xml_StartTimeSelect", "6:00")
        Click(Win, "xml_NowEnable")
        Assert.True(PumpUntil(Function() Find(Of MivoTix.TextBox)(Win, "xml_EndTimeSelect").Text <> "00:00:00"))
        Find(Of MivoTix.TextBox)(Win, "xml_SelectExportFilePath").Text = file
        Click(Win, "xml_Export")
        Assert.Equal("Gefundene Datensätze: 2", Find(Of MivoTix.Label)(Win, "xml_FoundDataSets").Text)
        ' The file holds one child element per exported row.
        Assert.Equal(2, XElement.Load(file).Elements().Count())
    End Sub

    <Fact>
    Public Sub SettingsAndLayoutAreRestoredAfterCloseAndTheDefaultLayoutOnRequest()
        Start()
        Tab(Win, "dc_Alarm")
        Type(Win, "alarm_AlarmLevel", "45")
        Type(Win, "alarm_PcDownTime", "20")
        Click(Win, "alarm_ChkStandby")
        Find(Of MivoTix.TextBox)(Win, "alarm_SoundPath").Text = Path.Combine(Devices, "alarm.wav")
        Tab(Win, "dc_Xml")
        ' The XML tab and this position are selected before the close, which stores them with the
        ' settings.
        Win.Location = New Drawing.Point(40, 30)
        Win.Close()
        ' The window's button opens it again.
        Dim button As ToolStripItem = DirectCast(Main.Controls.OfType(Of TD.SandBar.ToolBar)().Single(), ToolStrip).Items.Cast(Of ToolStripItem)().Single(Function(i) i.Text = "tubemeter Revision 1")
        button.PerformClick()
        Assert.True(PumpUntil(Function() Main.MdiChildren.OfType(Of frm_tubemeter_Rev1)().Any()))
        Win = Main.MdiChildren.OfType(Of frm_tubemeter_Rev1)().Single()
        ' A tab counts as selected when it is the page that holds the dc_Xml control.
        Assert.True(PumpUntil(Function() Win.DocumentContainer.SelectedTab Is Find(Of Control)(Win, "dc_Xml").Parent))
        Assert.Equal(New Drawing.Point(40, 30), Win.Location)
        Assert.Equal({45, 20}, {Find(Of MivoTix.TextBox)(Win, "alarm_AlarmLevel").ValueInt, Find(Of MivoTix.TextBox)(Win, "alarm_PcDownTime").ValueInt})
        Assert.Equal(Path.Combine(Devices, "alarm.wav"), Find(Of MivoTix.TextBox)(Win, "alarm_SoundPath").Text)
        ' Checking Standby must leave DoNothing unchecked after the restore.
        Assert.Equal({False, True}, {Find(Of MivoTix.BitButton)(Win, "alarm_ChkDoNothing").Checked, Find(Of MivoTix.BitButton)(Win, "alarm_ChkStandby").Checked})

        ' Menu tubemeter (merged into the main menu), "Fenstereinstellungen zurücksetzen".
        Dim menu As ToolStripMenuItem = DirectCast(Main.Controls.OfType(Of TD.SandBar.MenuBar)().Single(), MenuStrip).Items.OfType(Of ToolStripMenuItem)().Single(Function(i) i.Text = "&tubemeter")
        menu.DropDownItems(1).PerformClick()
        ' The default layout selects the page that holds dc_tubemeter again.
        Assert.Same(Find(Of Control)(Win, "dc_tubemeter").Parent, Win.DocumentContainer.SelectedTab)
    End Sub

    <Fact>
    Public Sub FlashWritesASignedFirmwareInFramesAndRescans()
        Start()
        ' OS 1.00-1.10, firmware 100-110, hardware 1.00, vendor 0C70, product 1003, big endian.
        Dim image(&HFFFF) As Byte
        Array.Copy(New Byte() {0, 100, 0, 110, 0, 100, 0, 110, 0, 100, 0, 100, 0, 103, CByte(AscW("T"c)), &HC, &H70, &H10, &H3}, image, 19)
        ' This is the only non-zero byte in the flashed range. XOR 5Ah turns it into 00 and the
        ' zeros after it into 5A, which gives "64 00 5A 5A".
        image(&HDC00) = &H5A
        Dim file As String = Path.Combine(Application.StartupPath, "firmwareupdates", "tubemeter.afd4")
        ProgramFiles.WriteFirmware(image, file)
        Dim out As String = Path.Combine(Devices, "tubemeter.out")
        ' Flash is private, so it is reached by reflection and called on the current window with
        ' the file, 0 and the window's device data.
        Dim flash As MethodInfo = GetType(frm_tubemeter_Rev1).GetMethod("Flash", BindingFlags.NonPublic Or BindingFlags.Instance)
        Dim flashes As Action = Sub() flash.Invoke(Win, {file, 0, Member(Of Object)(Win, "Cd_TubemeterData")})
        ' A file cut before its hash is refused, and nothing is written.
        Dim signed() As Byte = IO.File.ReadAllBytes(file)
        ' Dropping the last 64 bytes removes the hash, which makes the file fail its check.
        IO.File.WriteAllBytes(file, signed.Take(signed.Length - 64).ToArray())
        Dim before As Integer = IO.File.ReadAllLines(out).Length
        ProgramFiles.AnswerOk(flashes)
        Assert.Equal(before, IO.File.ReadAllLines(out).Length)
        IO.File.WriteAllBytes(file, signed)
        ' A block that fails again on its retry stops the flash: the unlock, the block and its retry.
        Assert.Equal(3, ProgramFiles.WritesOfAFailingFlash(Win, out, 1, flashes))
        before = IO.File.ReadAllLines(out).Length
        ProgramFiles.AnswerOk(flashes)

        ' The unlock frame, 288 blocks of 16 bytes (XOR 5Ah) from DC00h to EDFFh, then the reset
        ' (the rebuilt window writes its register after it).
        Dim frames() As String = IO.File.ReadAllLines(out).Skip(before).ToArray()
        ' DC00h to EDFFh is 1200h = 4608 bytes, which makes 288 blocks of 16. With the unlock
        ' frame that gives 289 frames beginning with 64.
        Assert.Equal(289, frames.Count(Function(f) f.StartsWith("64 ")))
        Assert.StartsWith("64 56 69 23 AE E3 6C 19 99", frames(0))
        Assert.StartsWith("64 00 5A 5A", frames(1))
        ' The frame straight after the 289 flash frames is the reset.
        Assert.StartsWith("65", frames(289))
        ' FlashenBeendet runs the main window's rescan, which builds a new window.
        Assert.True(PumpUntil(Function() Win.IsDisposed AndAlso Main.MdiChildren.OfType(Of frm_tubemeter_Rev1)().Any()))
    End Sub

    <Fact>
    Public Sub ServesTheUsbDeviceToANetworkClientWindow()
        ' Prepared here instead of in Start, so the two records below are in the database before
        ' the program reads it.
        Devices = ProgramFiles.Prepare()
        ' The USB record shares the device on 127.0.0.1:48101; the network record points there.
        Dim intern As New DatabaseAccess
        intern.ConnectToDatabase(Path.Combine(Application.StartupPath, "database", "norvozadata.mdb"), "")
        Dim record As New myDeviceDataStruct With {.ProductName = "tubemeter Revision 1", .DeviceSerial = "2002", .DeviceName = "tubemeter Revision 1",
            .DeviceConnection = "USB", .DeviceConnectionString = "", .DeviceType = 1, .DeviceReadTimer = 1, .DeviceLoggingTimer = 5,
            .NetworkSendPort = 48102, .NetworkRecivePort = 48101, .NetworkAccess = True, .NetworkAccessName = "Tank", .NetworkWriteAccess = True,
            .NetworkReadPassword = "", .NetworkWritePasswort = ""}
        ' The same structure is reused. The second record differs in serial, type, address and
        ' network access, and it becomes the client.
        intern.AddDeviceInformation(record)
        record.DeviceSerial = "1"
        record.DeviceType = 2
        record.DeviceConnectionString = "127.0.0.1"
        record.NetworkAccess = False
        intern.AddDeviceInformation(record)
        intern.DisconnectFromDatabase()
        Start(prepare:=False)
        Dim records() As myDeviceDataStruct = Nothing
        frm_Main.DataBaseIntern.GetDevicesToShow(records)
        ' As CreateDeviceWindows opens the window of a reachable network device.
        Dim clientRecord As myDeviceDataStruct = records.Single(Function(r) r.DeviceType = 2)
        ' The connection is changed only in the copy passed to the new window, not in the
        ' database.
        clientRecord.DeviceConnection = "Network"
        Dim client As New frm_tubemeter_Rev1 With {.MdiParent = Main, .DeviceData = clientRecord}
        client.Show()
        Try
            ' The client has no USB path of its own, so these values reach it over the network
            ' from the serving window.
            Assert.True(PumpUntil(Function() Find(Of MivoTix.Label)(client, "tubemeter_BarLevelPercentValueAvg").Text = "64 %"))
            Assert.Equal("02002", Find(Of MivoTix.Label)(client, "disp_TmSerial").Text)
            ' Opening the client sent nothing; its LED switch reaches the USB device through the serving window.
            Dim frames = Function() File.ReadAllLines(Path.Combine(Devices, "tubemeter.out"))
            ' The one frame is the one sent by the serving window when it opened.
            Assert.Equal({DataFrame(&H6)}, frames())
            Click(client, "tubemeter_LedBlink")
            ' The client's click arrives as a second 06 frame written by the serving window. The
            ' maximum wait is four seconds.
            Assert.True(PumpUntil(Function() frames().SequenceEqual({DataFrame(&H6), DataFrame(&H6)}), 4))
        Finally
            ' Closing the client in Finally runs even when an assertion fails. Main itself is
            ' closed in Dispose.
            client.Close()
        End Try
    End Sub
End Class
