' Connects the form to one device over USB HID or over the network, polls it on a timer, and
' spreads each received data set across the display, trace, XML and alarm pages. Load builds and
' configures the network object and, in USB mode, opens the HID device whose path matches the
' stored connection string; Closing saves layout and settings, stops the timers and shuts USB
' down. Every received buffer, from the HID control or from the network, goes through
' Cd_HIDControl_myDeviceDataReceived. That handler decodes the buffer into Cd_TubemeterData unless
' TubeWriteFlag marks it as the reply to a write. Further timers switch the language and write log
' rows, and helper routines set and test bit masks in the device configuration byte.
Option Strict Off
Option Explicit On

Imports MyUSB
Imports myTranslationClasses
Imports TD.SandDock
Imports System.Runtime.InteropServices
Imports MivoTix.Wave

Partial Public Class frm_tubemeter_Rev1
    Inherits System.Windows.Forms.Form

#Region "Form Load"


    Private Sub frm_tubemeter_Rev1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim UseUSB As Boolean
        ' The dock manager is created first because the first ReadTimer tick reads and replaces
        ' its layout, and Closing saves it.
        DocumentContainer.Manager = New TD.SandDock.SandDockManager

        If Cd_Devicedata.DeviceConnection = "USB" Then
            UseUSB = True
        Else
            UseUSB = False
        End If
        ' The fourth argument tells the network object whether the device sits on local USB.
        Network = New MivoTix.Network.NetworkCommunication(Cd_Devicedata.NetworkSendPort, Cd_Devicedata.NetworkRecivePort, Cd_Devicedata.NetworkAccess, UseUSB)
        InitNetworkClass(Network)
        ' Data requested over the network enters the same handler as USB reads, so both connection
        ' types share one decode and display path.
        AddHandler Network.NetworkRequestDeviceData, AddressOf Cd_HIDControl_myDeviceDataReceived
        If Cd_Devicedata.DeviceConnection = "USB" Then
            Me.Controls.Add(Cd_HIDControl)

            ' The product id is registered before USBInit, and the device list is searched only
            ' after USBInit has run.
            Cd_HIDControl.PIDArray.Add(ACPID.AquaPID)
            Cd_HIDControl.USBInit()


            Cd_HIDConnected = False
            ' Every enumerated device is compared with the stored path. If several match, the last
            ' one wins. If none match, Cd_HIDDeviceIndex keeps the value it already had.
            For i As Integer = 0 To Cd_HIDControl.DeviceArray.Count - 1
                If Cd_HIDControl.DeviceArray.Item(i).DevicePathName = Cd_Devicedata.DeviceConnectionString Then
                    Cd_HIDDeviceIndex = i
                    Cd_HIDConnected = True
                End If
            Next

            If Cd_HIDConnected = False Then
                MsgBox("USB-Gerät nicht gefunden !")
            End If
            Cd_HIDControl.SetHIDInputBuffer(Cd_HIDDeviceIndex, 0)
            Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        Else
            Cd_HIDConnected = False
            ' Network mode sets the index to -1 and the connected flag to False, so the USB read
            ' branch of the timer never runs.
            Cd_HIDDeviceIndex = -1
        End If

        ' Stored intervals are in seconds and timers take milliseconds, so a DeviceReadTimer of 2
        ' gives 2000.
        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        ReadTimer.Enabled = True

        LogTimer.Interval = Cd_Devicedata.DeviceLoggingTimer * 1000
        LogTimer.Enabled = True


        NotAusTimer.Interval = 1000
        NotAusTimer.Enabled = True

        ' SoftTimer polls the main form's language twice a second.
        SoftTimer.Interval = 500
        SoftTimer.Enabled = True

        XmlWriteTimer.Interval = 10000
        XmlWriteTimer.Enabled = True


        ' Settings are loaded before the texts are replaced and before the handlers are attached,
        ' so all of these steps see the restored state.
        LoadSoftwareSettingFromDatabase()

        ' Sprache caches the language in use, so SoftTimer can tell when the main form changes it.
        Sprache = frm_Main.Language
        LanguageReplaceDynamicTexts(Texts, Sprache)

        ReplaceSoftwareTexts(Sprache)

        AddKeyHandles(Me.Controls)
        DockControlClickInit()

    End Sub
    ''' <summary>
    ''' Copies the database IP ranges into the network object's own list type and fills its header
    ''' with this device's identity. It also passes on the access rights and passwords from the
    ''' device record. The second argument of NetworkGetIpList picks the list: 1 fills the white
    ''' list and 0 the black list.
    ''' </summary>
    Private Sub InitNetworkClass(ByVal NetworkObj As MivoTix.Network.NetworkCommunication)
        Dim BlackList() As MivoTix.Network.NetworkCommunication.TIpList
        Dim WhiteList() As MivoTix.Network.NetworkCommunication.TIpList

        Dim DbWhiteList(), DbBlackList() As DataBaseAccessDeclerations.TIpListData

        frm_Main.DataBaseIntern.NetworkGetIpList(DbWhiteList, 1)
        frm_Main.DataBaseIntern.NetworkGetIpList(DbBlackList, 0)

        Dim HeaderData As MivoTix.Network.XmlProtocol.HeaderData

        ' When the database returns Nothing, the local array stays Nothing and Nothing is assigned
        ' to the network object. Three rows give ReDim(2), which means indices 0 to 2.
        If DbBlackList IsNot Nothing Then
            ReDim BlackList(DbBlackList.Length - 1)
            For i As Integer = 0 To BlackList.Length - 1
                BlackList(i).IpBegin = DbBlackList(i).IpBegin
                BlackList(i).IpEnd = DbBlackList(i).IpEnd
            Next
        End If
        If DbWhiteList IsNot Nothing Then
            ReDim WhiteList(DbWhiteList.Length - 1)
            For i As Integer = 0 To WhiteList.Length - 1
                WhiteList(i).IpBegin = DbWhiteList(i).IpBegin
                WhiteList(i).IpEnd = DbWhiteList(i).IpEnd
            Next
        End If


        NetworkObj.BlackList = BlackList
        NetworkObj.WhiteList = WhiteList


        HeaderData.DeviceAccessName = Cd_Devicedata.NetworkAccessName
        HeaderData.DeviceFirmware = Cd_Devicedata.DeviceFirmwareVersion
        HeaderData.DeviceHardware = Cd_Devicedata.DeviceHardwareVersion
        HeaderData.DeviceName = Cd_Devicedata.DeviceName
        HeaderData.DeviceOS = Cd_Devicedata.DeviceOSVersion
        HeaderData.DeviceSerial = Cd_Devicedata.DeviceSerial
        HeaderData.ProductName = Cd_Devicedata.ProductName
        ' The server name sent in the header is this machine's DNS host name.
        HeaderData.ServerName = System.Net.Dns.GetHostName
        HeaderData.ServerRecivePort = Cd_Devicedata.NetworkRecivePort
        HeaderData.ServerSendPort = Cd_Devicedata.NetworkSendPort

        HeaderData.ProtocolType = MivoTix.Network.XmlProtocol.ProtokollVersions.ContentOnly

        NetworkObj.HeaderData = HeaderData


        NetworkObj.AllowWrite = Cd_Devicedata.NetworkWriteAccess
        NetworkObj.UseReadPass = Cd_Devicedata.NetworkUseReadPassword
        NetworkObj.UseWritePass = Cd_Devicedata.NetworkUseWritePassword
        NetworkObj.ReadPass = Cd_Devicedata.NetworkReadPassword
        NetworkObj.WritePass = Cd_Devicedata.NetworkWritePasswort

    End Sub

#End Region

#Region "Form Closing"
    Private Sub frm_tubemeter_Rev1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        ' The dock layout is stored in Cd_WindowParameter before that record is written, so it is
        ' saved with the window parameters.
        Cd_WindowParameter.DockTab_Layout = DocumentContainer.Manager.GetLayout.ToString
        frm_Main.DataBaseIntern.SetWindowParameter(Cd_WindowParameter, Me)

        SaveSoftwareSettingsToDatabase()

        frm_Main.MdiDeleteWindowState(WindowArrayId) = Nothing

        ' All five timers are stopped before USBShutdown, so no later tick calls into the HID
        ' control or the database once the form is going away.
        ReadTimer.Enabled = False
        LogTimer.Enabled = False
        NotAusTimer.Enabled = False
        SoftTimer.Enabled = False
        XmlWriteTimer.Enabled = False
        Cd_HIDControl.USBShutdown()

    End Sub
#End Region


#Region "Read Write Timer Handle"
    Private Sub Readtimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadTimer.Tick
        Dim FoundDevice As Boolean
        ' The interval is re-read from the device record on every tick. A changed DeviceReadTimer
        ' takes effect from the next tick.
        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        ' This runs on the first tick only. The default layout is captured before the saved one
        ' replaces it, so the original arrangement stays available. Comparing with vbNullString
        ' skips both an empty string and Nothing.
        If FormLoadVar = False Then
            FormLoadVar = True
            DockTabLayoutDefault = DocumentContainer.Manager.GetLayout()
            If Cd_WindowParameter.DockTab_Layout <> vbNullString Then
                DocumentContainer.Manager.SetLayout(Cd_WindowParameter.DockTab_Layout)
            End If
        End If

        If Cd_Devicedata.DeviceConnection = "Network" Then
            ' In network mode the tick only sends a request. The answer arrives through the
            ' NetworkRequestDeviceData event.
            Network.RequestDeviceData(Cd_Devicedata.DeviceConnectionString, Cd_Devicedata.NetworkReadPassword)
            Exit Sub
        End If


        ' Network writes reach the USB device only in USB mode, because the network branch above
        ' returns first. While the HID control is busy, the write waits for a later tick.
        If NetworkWriteFlag = True Then
            WriteRawDataToDevice(NetworkWriteData)
        End If


        ' VB's And does not short-circuit, so ControlBusy is read even when no device is
        ' connected.
        If Cd_Devicedata.DeviceConnection = "USB" And Cd_HIDConnected = True And Cd_HIDControl.ControlBusy = False Then

            ' The data itself arrives later through myDeviceDataReceived. The return value only
            ' reports whether the device was reached.
            FoundDevice = Cd_HIDControl.ReadFromDevice(Cd_HIDDeviceIndex)
            If FoundDevice = False Then
            End If
        End If


    End Sub
    ''' <summary>
    ''' This only stores the data. The USB write happens on the next ReadTimer tick that finds the
    ''' HID control free, so if several writes arrive within one interval, only the last is sent.
    ''' </summary>
    Private Sub Network_NetworkWriteToDevice(ByVal RawData As String) Handles Network.NetworkWriteToDevice
        NetworkWriteFlag = True
        NetworkWriteData = RawData
    End Sub
    ''' <summary>
    ''' Only reports the lost server and port. Nothing here reconnects or stops the timers.
    ''' </summary>
    Private Sub Network_ConnectionLose(ByVal Servername As String, ByVal Port As String) Handles Network.ConnectionLose
        MessageBox.Show("Verbindung zum Server verloren: Server:" + Servername + " Port:" + Port)
    End Sub
    ''' <summary>
    ''' The pending flag is cleared only when the write is issued, so a busy control leaves
    ''' NetworkWriteData waiting.
    ''' </summary>
    Private Sub WriteRawDataToDevice(ByVal RawData As String)
        If Cd_HIDControl.ControlBusy = False Then
            NetworkWriteFlag = False
            Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, RawData)
        End If

    End Sub
    ''' <summary>
    ''' Serialises the complete register set and sends it. ReadTimer is switched off and on around
    ''' the send, which restarts its count, so the next poll comes a full interval after the write.
    ''' TubeWriteFlag makes the handler skip decoding the next successful buffer, which keeps the
    ''' values just written in Cd_TubemeterData.
    ''' </summary>
    Private Sub WriteToDevice(ByVal Data As tubemeter_Rev1)
        Dim DataStr As String
        If Cd_Devicedata.DeviceConnection = "Network" Then
            ReadTimer.Enabled = False
            DataStr = Data.CreateStringFromStructure(tubemeter_Rev1.TransferTypeRegister.CompleateRegister)
            TubeWriteString = DataStr
            Network.WriteDeviceData(Cd_Devicedata.DeviceConnectionString, Cd_Devicedata.NetworkWritePasswort, DataStr)
            TubeWriteFlag = True
            ReadTimer.Enabled = True
            Exit Sub
        End If
        ReadTimer.Enabled = False
        DataStr = Data.CreateStringFromStructure(tubemeter_Rev1.TransferTypeRegister.CompleateRegister)
        TubeWriteString = DataStr

        If Cd_HIDControl.ControlBusy = False Then
            Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, TubeWriteString)
            TubeWriteFlag = True
        Else
            ' When the control is busy, nothing is sent and TubeWriteFlag stays clear. The
            ' caller's change in Cd_TubemeterData is then overwritten by the next decoded read.
            MessageBox.Show("Gerät beschäftigt, Daten wurden nicht geschrieben !")
        End If
        ReadTimer.Enabled = True
    End Sub

    ''' <summary>
    ''' This is the single entry point for received data. USB reads, network replies and replays
    ''' from DockControlCLick all arrive here.
    ''' </summary>
    Private Sub Cd_HIDControl_myDeviceDataReceived(ByVal Index As Integer, ByVal ReadBuffer As String, ByVal Success As Boolean) Handles Cd_HIDControl.myDeviceDataReceived
        ' On failure only ValidData changes. The input buffer is not cleared and the pages keep
        ' their previous values.
        If Success = False Then
            ValidData = False
            Exit Sub
        End If
        ' The first successful buffer after a write is taken as its reply. The flag is consumed
        ' and Cd_TubemeterData is not decoded.
        If TubeWriteFlag = True Then
            TubeWriteFlag = False
        Else
            TubeReadString = ReadBuffer
            Cd_TubemeterData.CreateStructureFromString(ReadBuffer)
        End If

        ' Every successful buffer is passed to the network object, including the reply to a write.
        Network.DeviceData = ReadBuffer
        Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        ValidData = True
        ' Only visible pages are redrawn. The alarm page is evaluated on every buffer, so alarms
        ' and sounds work while it is hidden.
        If dc_tubemeter.Visible = True Then
            tubemeter_Anzeige(Cd_TubemeterData)
        End If
        If dc_trace.Visible = True Then
            trace_Update(Cd_TubemeterData)
        End If
        If dc_Xml.Visible = True Then
            xml_UpdatePage()
        End If
        alarm_refreshPage(Cd_TubemeterData)
    End Sub
#End Region


#Region "Leveleingabe überprüfen"
    ''' <summary>
    ''' Finds every nested control whose exact type is DockControl; subclasses do not match. It
    ''' hooks their Enter event, so switching to a page redraws it from the last read.
    ''' </summary>
    Private Sub DockControlClickInit()
        Dim CtrlList As New Microsoft.VisualBasic.Collection
        Dim SimpleObject As Control
        Dim DockObject As DockControl
        FillObjectList(CtrlList, Me.Controls)
        For Each SimpleObject In CtrlList
            If GetType(DockControl) Is SimpleObject.GetType Then
                DockObject = SimpleObject
                AddHandler DockObject.Enter, AddressOf DockControlCLick
            End If
        Next


    End Sub
    ''' <summary>
    ''' Replays the last decoded read through the data handler, so a page fills at once without
    ''' waiting for the timer. Only a stored read longer than 10 characters is replayed. If
    ''' TubeWriteFlag is set at that moment, the replay consumes it and the device's own reply is
    ''' then decoded.
    ''' </summary>
    Private Sub DockControlCLick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        If TubeReadString.Length > 10 Then
            Cd_HIDControl_myDeviceDataReceived(Cd_HIDDeviceIndex, TubeReadString, True)
        End If

    End Sub
    Private Sub SoftTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles SoftTimer.Tick
        ' Texts are rebuilt only when the language differs from the cached one, so most ticks do
        ' nothing.
        If Sprache <> frm_Main.Language Then
            Sprache = frm_Main.Language

            LanguageReplaceDynamicTexts(Texts, Sprache)

            ReplaceSoftwareTexts(Sprache)


        End If
    End Sub
    Private Sub LanguageReplaceDynamicTexts(ByRef Tetxs As MessageStringsTubemeter1, ByVal Lanuguage As String)
        ' The leading ampersand makes the first letter of each menu text its keyboard access key.
        mnu_tubemeter.Text = "&" & frm_Main.DataBase.TubemeterGetLanguageString("mnu_tubemeter", Lanuguage)
        mnu_flashen.Text = "&" & frm_Main.DataBase.TubemeterGetLanguageString("mnu_flashen", Lanuguage)
        mnu_DisplayDefault.Text = "&" & frm_Main.DataBase.TubemeterGetLanguageString("mnu_DisplayDefault", Lanuguage)


        ' The series order here, average, level and wave, must match the order in which
        ' trace_Refresh_Click copies data into series 0, 1 and 2.
        trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(0).Label = frm_Main.DataBase.TubemeterGetLanguageString("ChartLevelAvg", Lanuguage)
        trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(1).Label = frm_Main.DataBase.TubemeterGetLanguageString("ChartLevel", Lanuguage)
        trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(2).Label = frm_Main.DataBase.TubemeterGetLanguageString("ChartWave", Lanuguage)

        ' Texts are looked up by fixed keys and kept in the Texts field for messages built later,
        ' such as the found-datasets label.
        Texts.TraceFoundDatasets = frm_Main.DataBase.TubemeterGetLanguageString("TraceFoundDatasets", Lanuguage)

        Texts.Valid = frm_Main.DataBase.TubemeterGetLanguageString("Valid", Lanuguage)
        Texts.ValidOs = frm_Main.DataBase.TubemeterGetLanguageString("ValidOs", Lanuguage)
        Texts.ValidHw = frm_Main.DataBase.TubemeterGetLanguageString("ValidHw", Lanuguage)
        Texts.InValid = frm_Main.DataBase.TubemeterGetLanguageString("InValid", Lanuguage)
        Texts.Signatur = frm_Main.DataBase.TubemeterGetLanguageString("Signatur", Lanuguage)
        Texts.FirmwareForDevice = frm_Main.DataBase.TubemeterGetLanguageString("FirmwareForDevice", Lanuguage)
        Texts.NewFirmware = frm_Main.DataBase.TubemeterGetLanguageString("NewFirmware", Lanuguage)
        Texts.OsNotValid = frm_Main.DataBase.TubemeterGetLanguageString("OsNotValid", Lanuguage)
        Texts.OsValidWith = frm_Main.DataBase.TubemeterGetLanguageString("OsValidWith", Lanuguage)
        Texts.OsFound = frm_Main.DataBase.TubemeterGetLanguageString("OsFound", Lanuguage)
        Texts.FirmwareFound = frm_Main.DataBase.TubemeterGetLanguageString("FirmwareFound", Lanuguage)
        Texts.FirmwareNotValid = frm_Main.DataBase.TubemeterGetLanguageString("FirmwareNotValid", Lanuguage)
        Texts.FirmwareValidWith = frm_Main.DataBase.TubemeterGetLanguageString("FirmwareValidWith", Lanuguage)
        Texts.HardwareFound = frm_Main.DataBase.TubemeterGetLanguageString("HardwareFound", Lanuguage)
        Texts.HardwareNotValid = frm_Main.DataBase.TubemeterGetLanguageString("HardwareNotValid", Lanuguage)
        Texts.HardwareValidWith = frm_Main.DataBase.TubemeterGetLanguageString("HardwareValidWith", Lanuguage)
        Texts.DeviceIncompatible = frm_Main.DataBase.TubemeterGetLanguageString("DeviceIncompatible", Lanuguage)
        Texts.FlashCaption = frm_Main.DataBase.TubemeterGetLanguageString("FlashCaption", Lanuguage)
        Texts.FlashText = frm_Main.DataBase.TubemeterGetLanguageString("FlashText", Lanuguage)
        Texts.FlashEndCaption = frm_Main.DataBase.TubemeterGetLanguageString("FlashEndCaption", Lanuguage)
        Texts.FlashEndText = frm_Main.DataBase.TubemeterGetLanguageString("FlashEndText", Lanuguage)


    End Sub
    ''' <summary>
    ''' Depth-first walk that adds each control before its children. A form holding a panel that
    ''' contains a button gives the list panel, button.
    ''' </summary>
    Private Sub FillObjectList(ByRef List As Microsoft.VisualBasic.Collection, ByVal Ctrl As Control.ControlCollection)
        Dim SimpleObject As Control
        For Each SimpleObject In Ctrl

            List.Add(SimpleObject)
            FillObjectList(List, SimpleObject.Controls)

        Next
    End Sub
    ''' <summary>
    ''' Each control's Name is the key for its translated text. Types are matched exactly, so
    ''' subclasses of Label, GroupBox, Button or DockControl are left unchanged.
    ''' </summary>
    Private Sub ReplaceSoftwareTexts(ByVal Language As String)
        Dim CtrlList As New Microsoft.VisualBasic.Collection
        Dim SimpleObject As Control
        Dim LabelObject As MivoTix.Label
        Dim ButtonObject As Button
        Dim GroupObject As GroupBox
        Dim DockObject As DockControl

        FillObjectList(CtrlList, Me.Controls)

        For Each SimpleObject In CtrlList
            If GetType(MivoTix.Label) Is SimpleObject.GetType Then
                LabelObject = SimpleObject
                LabelObject.Text = frm_Main.DataBase.TubemeterGetLanguageString(LabelObject.Name, Language)
            End If

            If GetType(GroupBox) Is SimpleObject.GetType Then
                GroupObject = SimpleObject
                GroupObject.Text = frm_Main.DataBase.TubemeterGetLanguageString(GroupObject.Name, Language)
            End If
            If GetType(Button) Is SimpleObject.GetType Then
                ButtonObject = SimpleObject
                ' With Option Strict Off the length converts to Boolean. Buttons with an empty
                ' name are skipped and any other length counts as True.
                If ButtonObject.Name.Length Then
                    ButtonObject.Text = frm_Main.DataBase.TubemeterGetLanguageString(ButtonObject.Name, Language)
                End If

            End If
            If GetType(DockControl) Is SimpleObject.GetType Then
                DockObject = SimpleObject
                DockObject.Text = frm_Main.DataBase.TubemeterGetLanguageString(DockObject.Name, Language)
            End If


        Next

    End Sub

#End Region


#Region "Logging"
    Private Sub LogTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LogTimer.Tick
        ' Logs the last decoded Cd_TubemeterData whenever a connection type is set and logging is
        ' on. ValidData is not checked here, so the newest successful values are repeated if reads
        ' fail.
        If (Cd_Devicedata.DeviceConnection <> "no connection") And Cd_Devicedata.DeviceLogging = True Then
            frm_Main.DataBase.TubemeterAddLogdata(Cd_Devicedata.DeviceID, Cd_TubemeterData)
        End If
    End Sub
#End Region

#Region "Trace Bereich"
    ''' <summary>
    ''' With "now" enabled, the end selectors follow the clock each time data arrives. The intervals
    ''' are shown in whole seconds, so 2500 ms shows as 2.
    ''' </summary>
    Private Sub trace_Update(ByVal Data As tubemeter_Rev1)
        If trace_NowEnable.Checked = True Then
            trace_EndTimeSelect.Text = Date.Now.ToString("HH:mm:ss")
            trace_EndDateSelect.Value = Date.Now
        End If

        trace_ReadInterval.ValueInt = ReadTimer.Interval \ 1000
        trace_LogInterval.ValueInt = LogTimer.Interval \ 1000
        If Cd_Devicedata.DeviceLogging = True Then
            trace_LogEnable.Checked = True
        Else
            trace_LogEnable.Checked = False

        End If
    End Sub

    Private Sub trace_EndTimeSelect_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_EndTimeSelect.TextEditEnd
        Dim DummyTime As Date
        Try
            ' The fixed date is prepended only so that Date.Parse reads the typed text as a time
            ' of day. Text that does not parse becomes 00:00:00, and 9:30 comes back as 09:30:00.
            DummyTime = Date.Parse("16.2.1992 " & trace_EndTimeSelect.Text)

        Catch
            DummyTime = Date.Parse("16.2.1992 00:00:00")
        End Try

        trace_EndTimeSelect.Text = DummyTime.ToString("HH:mm:ss")
    End Sub

    Private Sub trace_StartTimeSelect_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_StartTimeSelect.TextEditEnd
        Dim DummyTime As Date
        Try
            DummyTime = Date.Parse("16.2.1992 " & trace_StartTimeSelect.Text)

        Catch
            DummyTime = Date.Parse("16.2.1992 00:00:00")
        End Try

        trace_StartTimeSelect.Text = DummyTime.ToString("HH:mm:ss")
    End Sub

    Private Sub trace_ReadIntervall_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_ReadInterval.TextEditEnd
        ' The interval is applied to the timer at once and saved in the device record. The tick
        ' handler reads it back from there, so both stay equal.
        ReadTimer.Interval = trace_ReadInterval.ValueInt * 1000
        Cd_Devicedata.DeviceReadTimer = trace_ReadInterval.ValueInt
        ' The change is written to the database only when a connection type is set. Otherwise it
        ' lasts only for this session.
        If Cd_Devicedata.DeviceConnection <> "no connection" Then
            Call frm_Main.DataBaseIntern.UpdateDeviceInformation(Cd_Devicedata)
        End If

    End Sub

    Private Sub trace_LogIntervall_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_LogInterval.TextEditEnd
        LogTimer.Interval = trace_LogInterval.ValueInt * 1000
        Cd_Devicedata.DeviceLoggingTimer = trace_LogInterval.ValueInt
        If Cd_Devicedata.DeviceConnection <> "no connection" Then
            frm_Main.DataBaseIntern.UpdateDeviceInformation(Cd_Devicedata)
        End If
    End Sub
    Private Sub trace_LogEnable_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_LogEnable.Click
        ' The checkbox state is copied into the record that LogTimer_Tick checks, so logging
        ' starts or stops on the next log tick.
        Cd_Devicedata.DeviceLogging = trace_LogEnable.Checked
        If Cd_Devicedata.DeviceConnection <> "no connection" Then
            frm_Main.DataBaseIntern.UpdateDeviceInformation(Cd_Devicedata)
        End If
    End Sub
    Private Sub trace_Delete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_Delete.Click

        If Cd_Devicedata.DeviceConnection <> "no connection" Then
            frm_Main.DataBase.TubemeterDeleteLogdata(Cd_Devicedata, trace_DeleteTime.ValueInt)
        End If
    End Sub
    Private Sub trace_Refresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles trace_Refresh.Click
        Dim ret As Boolean
        Dim i As Integer
        Dim Dsets() As DataBaseAccessDeclerations.myTubemeterRev1LogData
        If Cd_Devicedata.DeviceConnection <> "no connection" Then

            Dim EndTime As DateTime

            ' A locked selector stands for the current moment. When unlocked, the date and time
            ' text are joined and parsed together.
            If trace_EndTimeSelect.Lock = False Then
                ' The "/" in the custom format is replaced by the current culture's date
                ' separator, so the joined string follows that culture.
                EndTime = Date.Parse(trace_EndDateSelect.Value.ToString("dd/MM/yyyy ") & trace_EndTimeSelect.Text)
            Else
                EndTime = Date.Now
            End If
            Dim StartTime As DateTime
            If trace_StartTimeSelect.Lock = False Then
                StartTime = Date.Parse(trace_StartDateSelect.Value.ToString("dd/MM/yyyy ") & trace_StartTimeSelect.Text)
            Else
                StartTime = Date.Now
            End If

            Dim nDsets As Integer
            ' If the query fails or returns no rows, the chart and the count label keep their
            ' previous contents.
            ret = frm_Main.DataBase.TubemeterGetLogdataBySerial(Cd_Devicedata.DeviceID, StartTime, EndTime, Dsets)


            If ret = True Then
                If Dsets Is Nothing = False Then

                    ' All arrays are sized to the row count, so five rows fill indices 0 to 4.
                    Dim XArray(Dsets.Length - 1) As Date
                    Dim LevelValues(Dsets.Length - 1) As Integer
                    Dim LevelAvgValues(Dsets.Length - 1) As Integer
                    Dim LevelMmValues(Dsets.Length - 1) As Integer
                    Dim LevelWaveValues(Dsets.Length - 1) As Integer
                    Dim RawLevelValues(Dsets.Length - 1) As Integer
                    For i = 0 To Dsets.Length - 1
                        XArray(i) = Dsets(i).Zeit
                        LevelValues(i) = Dsets(i).Level
                        LevelAvgValues(i) = Dsets(i).LevelAvg
                        LevelMmValues(i) = Dsets(i).LevelMm
                        LevelWaveValues(i) = Dsets(i).LevelWave
                        RawLevelValues(i) = Dsets(i).RawLevel
                    Next
                    trace_FoundDataSets.Text = Texts.TraceFoundDatasets + ": " + Dsets.Length.ToString


                    ' All three series share one time axis, with one point per log row.
                    trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(0).X.CopyDataIn(XArray)
                    trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(1).X.CopyDataIn(XArray)
                    trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(2).X.CopyDataIn(XArray)

                    trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(0).Y.CopyDataIn(LevelAvgValues)
                    trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(1).Y.CopyDataIn(LevelValues)
                    trace_Chart1.ChartGroups.Group0.ChartData.SeriesList(2).Y.CopyDataIn(LevelWaveValues)

                End If


            End If

        End If

    End Sub
#End Region
#Region "Bitmoving"
    ''' <summary>
    ''' BitNumber is a mask, not a bit position. With source 1 and mask 4, True gives 5, and False
    ''' on 5 gives 1 again. The Int32 and Byte overloads follow the same rule for their widths.
    ''' </summary>
    Private Sub SetBit(ByRef BitSource As Int64, ByVal BitNumber As Int64, ByVal BitValue As Boolean)
        Dim i As Int64
        i = BitSource
        If BitValue = True Then
            i = i Or BitNumber
        Else
            i = (Not BitNumber) And i
        End If
        BitSource = i
    End Sub
    Private Sub SetBit(ByRef BitSource As Int32, ByVal BitNumber As Int32, ByVal BitValue As Boolean)
        Dim i As Int32
        i = BitSource
        If BitValue = True Then
            i = i Or BitNumber
        Else
            i = (Not BitNumber) And i
        End If
        BitSource = i

    End Sub
    Private Sub SetBit(ByRef BitSource As Byte, ByVal BitNumber As Byte, ByVal BitValue As Boolean)
        Dim i, BitMask As Byte
        i = BitSource
        If BitValue = True Then
            i = i Or BitNumber
        Else
            ' XOR with &HFF inverts the eight bits of the mask, so mask 4 becomes &HFB and the AND
            ' clears only that bit.
            BitMask = BitNumber Xor &HFF
            i = BitMask And i
        End If
        BitSource = i

    End Sub
    ''' <summary>
    ''' Returns True only when every bit of the mask is set. With mask 6 and source 2 the result is
    ''' False. A mask of 0 always returns True.
    ''' </summary>
    Private Function GetBit(ByVal Bitsource As Int64, ByVal BitNumber As Int64) As Boolean
        '*****************************************************************
        ' Beschreibung: liefert einen Bit aus einem Byte zurück
        Dim i As Int64
        Dim BitMask As Int64
        Dim Bitstate As Boolean

        BitMask = BitNumber
        i = Bitsource And BitMask
        If i = BitMask Then
            GetBit = True
        Else
            GetBit = False
        End If


    End Function
    Private Function GetBit(ByVal Bitsource As Int32, ByVal BitNumber As Int32) As Boolean
        '*****************************************************************
        ' Beschreibung: liefert einen Bit aus einem Byte zurück
        Dim i As Int32
        Dim BitMask As Int32
        Dim Bitstate As Boolean

        BitMask = BitNumber
        i = Bitsource And BitMask
        If i = BitMask Then
            GetBit = True
        Else
            GetBit = False
        End If


    End Function
    Private Function GetBit(ByVal Bitsource As Byte, ByVal BitNumber As Byte) As Boolean
        '*****************************************************************
        ' Beschreibung: liefert einen Bit aus einem Byte zurück
        Dim i As Byte
        Dim BitMask As Byte
        Dim Bitstate As Boolean

        BitMask = BitNumber
        i = Bitsource And BitMask
        If i = BitMask Then
            GetBit = True
        Else
            GetBit = False
        End If


    End Function
#End Region
#Region "Bedienung Tubemeter"
    Private Sub tubemeter_Anzeige(ByVal Data As tubemeter_Rev1)
        '****************************************************************************************
        ' Beschreibung : Anzeige soll mit Werten aus Data aktualisiert werden. 
        '***************************************************************************************
        tubemeter_BarLevelPercentAvg.Value = Data.LevelAvg
        tubemeter_BarLevelPercentValueAvg.Text = Data.LevelAvg.ToString & " %"
        tubemeter_BarLevelmm.Value = Data.LevelMM
        tubemeter_BarLevelmmValue.Text = Data.LevelMM.ToString & " mm"
        tubemeter_BarMove.Value = Data.LevelWave
        tubemeter_BarMoveLabel.Text = Data.LevelWave.ToString & " %"
        tubemeter_LedBlink.Checked = GetBit(Data.Config, TubemeterRev1LedBlink)

        ' Revisions are stored in hundredths, so 123 shows as 1.23 with the culture's decimal
        ' separator.
        disp_TmFirmware.Text = (Data.FirmwareRevision / 100).ToString("F2")
        disp_TmOs.Text = (Data.OS_Version / 100).ToString("F2")
        disp_TmHardware.Text = (Data.HardwareRevision / 100).ToString("F2")
        ' The serial is padded to five digits, so 42 shows as 00042.
        disp_TmSerial.Text = Data.Serialnumber.ToString("D5")
        disp_TmFlash.Text = Data.Flashcounter.ToString("D4")
        ' The year is stored as an offset from 2000, so month 3 and year 15 show as 03 / 2015.
        disp_TmDate.Text = Data.ProductionMonth.ToString("D2") & " / " & (Data.ProductionYear + 2000).ToString

    End Sub
    Private Sub tubemeter_LedBlink_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles tubemeter_LedBlink.Click
        Dim Config As Byte
        ' Config is copied into a Byte, which selects the Byte overload of SetBit. The LED mask
        ' must therefore fit in eight bits.
        Config = Cd_TubemeterData.Config
        SetBit(Config, TubemeterRev1LedBlink, tubemeter_LedBlink.Checked)
        Cd_TubemeterData.Config = Config
        ' Sends the whole register set with the changed bit, then saves the software settings.
        WriteToDevice(Cd_TubemeterData)
        SaveSoftwareSettingsToDatabase()
    End Sub
#End Region
#Region "Alarm"
    Private Sub alarm_refreshPage(ByVal Data As tubemeter_Rev1)
        alarm_LevelBar.Value = Data.LevelAvg 'Wert bringt wenn Level größer alarm level
        alarm_LevelValue.Text = Data.LevelAvg.ToString() + " %"
        alarm_LevelBar.Marker3.MarkerPos = alarm_AlarmLevel.ValueInt

        ' The alarm condition is a level below the set point. With an alarm level of 20 and
        ' LevelAvg 15 the alarm is on. At 20 or more all three flags reset, which also clears an
        ' earlier acknowledgement.
        If alarm_AlarmLevel.ValueInt > Data.LevelAvg Then
            AlarmFlag = True
        Else
            AlarmPlayFlag = False
            QuittierenFlag = False
            AlarmFlag = False
        End If


        If alarm_SoundActivate.Checked = True And alarm_AlarmLevel.ValueInt > Data.LevelAvg Then

            ' Loop mode clears AlarmPlayFlag on every refresh, so the sound plays again with each
            ' received data set. Without it, the sound plays once per alarm.
            If alarm_SoundLoop.Checked Then
                AlarmPlayFlag = False
            End If

            ' QuittierenFlag blocks the sound until the level recovers, whatever the loop setting.
            If AlarmPlayFlag = False And QuittierenFlag = False Then
                ' SND_ASYNC returns at once and plays the file once; looping is the replay above.
                ' SND_NODEFAULT plays nothing if the file is missing, and SND_FILENAME treats the
                ' first argument as a path.
                Sound.PlayWaveSound(alarm_SoundPath.Text, 0, SND_ASYNC Or SND_NODEFAULT Or SND_FILENAME)
                AlarmPlayFlag = True
            End If
        End If
        ' CntPcOff starts at 1 when an alarm begins and keeps any non-zero value while it lasts.
        ' It drops to 0 as soon as the alarm clears.
        If AlarmFlag Then
            If CntPcOff = 0 Then
                CntPcOff = 1
            End If
        Else
            CntPcOff = 0
        End If

    End Sub
    Private Sub alarm_SelectSound_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles alarm_SelectSound.Click
        Dim OpenFdg As System.Windows.Forms.OpenFileDialog
        OpenFdg = New System.Windows.Forms.OpenFileDialog
        OpenFdg.Filter = "musik datei (*.wav)|*.wav"
        OpenFdg.FilterIndex = 1
        OpenFdg.RestoreDirectory = True
        ' The path changes only when the dialog is confirmed. Cancelling keeps the previous file.
        If OpenFdg.ShowDialog = Windows.Forms.DialogResult.OK Then
            If Not OpenFdg.FileName Is Nothing Then
                alarm_SoundPath.Text = OpenFdg.FileName
            End If
        End If
    End Sub


    Private Sub alarm_ChkPcOff_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles alarm_ChkPcOff.Click
        ' These checkboxes act as a single choice. Selecting shutdown clears the other four, and
        ' clicking it again keeps it checked.
        alarm_ChkPcOff.Checked = True
        alarm_ChkStandby.Checked = False
        alarm_ChkRestart.Checked = False
        alarm_ChkSleep.Checked = False
        alarm_ChkDoNothing.Checked = False
    End Sub

#End Region

End Class
