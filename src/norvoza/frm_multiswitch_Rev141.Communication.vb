' Connects the multiswitch window to its device, either directly over USB HID or through a
' NetworkCommunication object, and keeps the window's pages in step with the device data. Load
' builds the network object and the HID link and starts three timers. Each ReadTimer tick then
' asks for data. Replies from both USB and network come back through
' Cd_HIDControl_myDeviceDataReceived, which parses them into Cd_MultiswitchData and redraws the
' visible pages. Writes, reads and received data coordinate through the ReadLock, NetworkWriteFlag
' and MultiswitchWriteFlag fields. Language switching, control-tree walking and bit/byte helpers
' support these paths.
Option Strict On
Option Explicit On 

Imports System.Net
Imports System.ComponentModel
Imports MyUSB
Imports MivoTix.Network
Imports TD.SandBar


Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

#Region "   Variable"


    ' Daten aus Datenbank

    ' Checkdata : Aktuelle Daten aus Gerät

    ' Klassen

    ' DockControl-Layout Standard

#End Region
#Region "   Load & Close"
    ''' <summary>
    ''' The steps run in a set order: the network object is built and configured before its event is
    ''' hooked, the HID link is opened before the timers start, and the combo boxes are filled
    ''' before key handlers and dock Enter handlers are attached to the finished control tree.
    ''' </summary>
    Private Sub frm_multiswitch_Rev141_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Initilisieren
        Me.DocumentContainer.Manager = New TD.SandDock.SandDockManager

        ' The fourth argument tells NetworkCommunication whether this window drives a local USB
        ' device (True) or reaches a device over the network (False).
        If Cd_Devicedata.DeviceConnection = "USB" Then
            Network = New NetworkCommunication(Cd_Devicedata.NetworkSendPort, Cd_Devicedata.NetworkRecivePort, Cd_Devicedata.NetworkAccess, True)
        Else
            Network = New NetworkCommunication(Cd_Devicedata.NetworkSendPort, Cd_Devicedata.NetworkRecivePort, Cd_Devicedata.NetworkAccess, False)
        End If
        InitNetworkClass(Network)
        ' Network replies are routed to the same handler as USB reads, so both connection types
        ' share one parse-and-display path.
        AddHandler Network.NetworkRequestDeviceData, AddressOf Cd_HIDControl_myDeviceDataReceived

        If Cd_Devicedata.DeviceConnection = "USB" Then
            'Controls
            Me.Controls.Add(Cd_HIDControl)
            'PID Adden
            Cd_HIDControl.PIDArray.Add(ACPID.Multiswitch_Rev141_Profi)
            Cd_HIDControl.USBInit()
            Cd_HIDConnected = False
            ' Matches the configured device path against every enumerated HID device. If several
            ' match, the last index wins. If none match, only Cd_HIDConnected stays False, and the
            ' tick never reads.
            For i As Integer = 0 To Cd_HIDControl.DeviceArray.Count - 1
                If Cd_HIDControl.DeviceArray.Item(i).DevicePathName = Cd_Devicedata.DeviceConnectionString Then
                    Cd_HIDDeviceIndex = i
                    Cd_HIDConnected = True
                End If
            Next
            ' The buffer calls below still run after this message, using whatever index
            ' Cd_HIDDeviceIndex already holds.
            If Cd_HIDConnected = False Then MessageBox.Show("USB-Gerät nicht gefunden !")

            Cd_HIDControl.SetHIDInputBuffer(Cd_HIDDeviceIndex, 0)
            Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        Else
            Cd_HIDConnected = False
            Cd_HIDDeviceIndex = -1
        End If

        ' Stored timer settings are in seconds and the timer takes milliseconds, so a read setting
        ' of 2 gives an interval of 2000.
        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        ReadTimer.Enabled = True

        LogTimer.Interval = Cd_Devicedata.DeviceLoggingTimer * 1000
        LogTimer.Enabled = True

        SoftTimer.Interval = 500
        SoftTimer.Enabled = True

        ' Sprache remembers the language last applied, and SoftTimer_Tick compares it against
        ' frm_Main.Language to detect a switch.
        Sprache = frm_Main.Language
        LanguageReplaceDynamicTexts(Texts, Sprache)
        ReplaceSoftwareTexts(Sprache)

        ' MakroceBox füllen
        frm_Main.DataBaseIntern.MultiswitchGetKeyList(mak_MakroList)

        ' With an empty macro list the list box and the eight key combo boxes are left unbound.
        If mak_MakroList.Count <> 0 Then
            ' Comboboxen und Listbox füllen --> Macros suchen
            mac_MacroListBox.DataSource = mak_MakroList
            mac_MacroListBox.DisplayMember = "MakroName"
            mac_MacroListBox.ValueMember = "MakroId"

            mak_RefreshComboBox(key_Button1MakroSelect)
            mak_RefreshComboBox(key_Button2MakroSelect)
            mak_RefreshComboBox(key_Button3MakroSelect)
            mak_RefreshComboBox(key_Button4MakroSelect)
            mak_RefreshComboBox(key_Button5MakroSelect)
            mak_RefreshComboBox(key_Button6MakroSelect)
            mak_RefreshComboBox(key_Button7MakroSelect)
            mak_RefreshComboBox(key_Button8MakroSelect)

        End If

        AddKeyHandles(Me.Controls)

        DockControlClickInit()

    End Sub
    ''' <summary>
    ''' Copies the database IP ranges into the network object's own list type, keeping only IpBegin
    ''' and IpEnd. It then fills the protocol header and access settings from Cd_Devicedata.
    ''' </summary>
    Private Sub InitNetworkClass(ByVal NetworkObj As NetworkCommunication)
        Dim BlackColl As NetworkCommunication.TIpList()
        Dim OrgBlackColl As DataBaseAccessDeclerations.TIpListData()
        Dim OrgWhiteColl As DataBaseAccessDeclerations.TIpListData()

        ' The second argument selects the list: 1 reads the white list and 0 reads the black list.
        frm_Main.DataBaseIntern.NetworkGetIpList(OrgWhiteColl, 1)
        frm_Main.DataBaseIntern.NetworkGetIpList(OrgBlackColl, 0)
        Dim WhiteColl As NetworkCommunication.TIpList()

        ' When the database returns Nothing, the matching array is never dimensioned, and Nothing
        ' is what the network object receives.
        If OrgBlackColl IsNot Nothing Then
            ReDim BlackColl(OrgBlackColl.Length - 1)
            For i As Integer = 0 To BlackColl.Length - 1
                BlackColl(i).IpBegin = OrgBlackColl(i).IpBegin
                BlackColl(i).IpEnd = OrgBlackColl(i).IpEnd
            Next
        End If

        If OrgWhiteColl IsNot Nothing Then
            ReDim WhiteColl(OrgWhiteColl.Length - 1)
            For i As Integer = 0 To WhiteColl.Length - 1
                WhiteColl(i).IpBegin = OrgWhiteColl(i).IpBegin
                WhiteColl(i).IpEnd = OrgWhiteColl(i).IpEnd
            Next
        End If

        NetworkObj.BlackList = BlackColl
        NetworkObj.WhiteList = WhiteColl

        ' The header describes this machine as the server: the host name comes from
        ' Dns.GetHostName, and the ports and device identity come from the stored device data.
        Dim Header As XmlProtocol.HeaderData
        Header.DeviceAccessName = Cd_Devicedata.NetworkAccessName
        Header.DeviceFirmware = Cd_Devicedata.DeviceFirmwareVersion
        Header.DeviceHardware = Cd_Devicedata.DeviceHardwareVersion
        Header.DeviceName = Cd_Devicedata.DeviceName
        Header.DeviceOS = Cd_Devicedata.DeviceOSVersion
        ' DeviceSerial is converted with CInt, so a value that is not numeric throws here, during
        ' Load.
        Header.DeviceSerial = CInt(Cd_Devicedata.DeviceSerial)
        Header.ProductName = Cd_Devicedata.ProductName
        Header.ServerName = System.Net.Dns.GetHostName()
        Header.ServerRecivePort = Cd_Devicedata.NetworkRecivePort
        Header.ServerSendPort = Cd_Devicedata.NetworkSendPort
        Header.ProtocolType = XmlProtocol.ProtocolType.Server
        NetworkObj.HeaderData = Header

        NetworkObj.AllowWrite = Cd_Devicedata.NetworkWriteAccess
        NetworkObj.UseReadPass = Cd_Devicedata.NetworkUseReadPassword
        NetworkObj.UseWritePass = Cd_Devicedata.NetworkUseWritePassword
        NetworkObj.ReadPass = Cd_Devicedata.NetworkReadPassword
        NetworkObj.WritePass = Cd_Devicedata.NetworkWritePasswort

    End Sub
    ''' <summary>
    ''' Updates both the live interval and the stored setting, because Readtimer_Tick reapplies the
    ''' stored value on every tick.
    ''' </summary>
    Private Sub set_UsbSpeed_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles set_UsbReadSpeed.TextEditEnd
        ReadTimer.Interval = set_UsbReadSpeed.ValueInt * 1000
        Cd_Devicedata.DeviceReadTimer = set_UsbReadSpeed.ValueInt
    End Sub
    ''' <summary>
    ''' Saves the dock layout and the software settings before releasing the MDI slot. It then stops
    ''' polling and logging and shuts down USB.
    ''' </summary>
    Private Sub frm_multiswitch_Rev141_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Cd_WindowParameter.DockTab_Layout = Me.DocumentContainer.Manager.GetLayout().ToString
        frm_Main.DataBaseIntern.SetWindowParameter(Cd_WindowParameter, Me)
        MultiswitchSaveSoftwareSettings()
        frm_Main.MdiDeleteWindowState(WindowArrayId) = Nothing
        ReadTimer.Enabled = False
        LogTimer.Enabled = False
        Cd_HIDControl.USBShutdown()
    End Sub

#End Region
#Region "   Read & Write"
    ''' <summary>
    ''' Drives all device reads. On the first tick it also runs the one-time layout and settings
    ''' restore, which cannot happen until Load has finished.
    ''' </summary>
    Private Sub Readtimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReadTimer.Tick

        ' A pending key in the device data raises the key event object's flag on every tick until
        ' KeyPressed returns to NoKey.
        If Cd_MultiswitchData.KeyPressed <> a_Keys.NoKey Then
            KeyEventObject.EventOn = True
        End If

        ' Reapplying the stored interval each tick picks up changes made elsewhere to
        ' DeviceReadTimer.
        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000

        If Not FormLoadVar Then
            FormLoadVar = True
            ' The designer layout is captured before any saved layout is applied, so
            ' mnu_DisplayDefault_Activate can restore it later.
            DockTabLayoutDefault = Me.DocumentContainer.Manager.GetLayout
            If Cd_WindowParameter.DockTab_Layout <> Nothing Then
                Me.DocumentContainer.Manager.SetLayout(Cd_WindowParameter.DockTab_Layout)
            End If
            MultiswitchLoadSoftwareSettings()
        End If

        ' Notbremse !
        If ReadLock Or Cd_MultiswitchData.ReadLock = True Then Exit Sub

        ' Over the network the request is only sent here; the answer arrives later through the
        ' NetworkRequestDeviceData handler hooked in Load.
        If Cd_Devicedata.DeviceConnection = "Network" Then
            ' Daten lesen wenn Network
            Network.RequestDeviceData(Cd_Devicedata.DeviceConnectionString, Cd_Devicedata.NetworkReadPassword)
        Else
            ' Data from a network client is written on the next tick with an idle HID control,
            ' before the read. Only the latest RawData is kept, because a second call before the
            ' tick overwrites NetworkWriteData.
            If Me.NetworkWriteFlag Then
                Me.WriteRawDataToDevice(NetworkWriteData)
            End If

            ' A USB read starts only when the device was found and the HID control is idle. Its
            ' data comes back through myDeviceDataReceived.
            If (Cd_Devicedata.DeviceConnection = "USB" And Me.Cd_HIDConnected = True And Me.Cd_HIDControl.ControlBusy = False) Then
                Dim Query As Boolean = Cd_HIDControl.ReadFromDevice(Cd_HIDDeviceIndex)

                If Not Query = True Then
                End If
            End If
        End If

    End Sub
    Private Sub Network_NetworkWriteToDevice(ByVal RawData As String) Handles Network.NetworkWriteToDevice
        ' von Network-Klasse Daten lesen und auf jeden fall generieren
        Me.NetworkWriteFlag = True
        Me.NetworkWriteData = RawData
    End Sub
    Private Sub Network_ConnectionLose(ByVal Servername As String, ByVal Port As String) Handles Network.ConnectionLose
        MessageBox.Show("Verbindung zum Server verloren: Server:" + Servername + " Port:" + Port)
    End Sub
    ''' <summary>
    ''' NetworkWriteFlag is cleared only when the write is actually issued. While the HID control is
    ''' busy the flag stays set, and the next tick retries with the latest NetworkWriteData.
    ''' </summary>
    Private Sub WriteRawDataToDevice(ByVal RawData As String)
        If Not Me.Cd_HIDControl.ControlBusy Then
            Me.NetworkWriteFlag = False
            Me.Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, RawData)

        End If
    End Sub
    ''' <summary>
    ''' Serializes the data for the given transfer type and sends it, pausing ReadTimer during the
    ''' send. Setting MultiswitchWriteFlag makes the receive handler skip parsing the next
    ''' successful buffer.
    ''' </summary>
    Private Sub WriteToDevice(ByVal Data As myTranslationClasses.multiswitch_Rev141, ByVal TransferType As myTranslationClasses.multiswitch_Rev141.TransferTypeRegister)
        ' A timer that is off stays off: a closed window still gets a write when its focused box
        ' loses the focus on closing, and must not start polling again.
        Dim Polling As Boolean = ReadTimer.Enabled
        If Cd_Devicedata.DeviceConnection = "Network" Then
            ReadTimer.Enabled = False
            Me.MultiswitchWriteString = Data.CreateStringFromStructure(TransferType)
            Network.WriteDeviceData(Cd_Devicedata.DeviceConnectionString, Cd_Devicedata.NetworkWritePasswort, Me.MultiswitchWriteString)
            Me.MultiswitchWriteFlag = True
            ReadTimer.Enabled = Polling
        Else
            ReadTimer.Enabled = False
            Me.MultiswitchWriteString = Data.CreateStringFromStructure(TransferType)

            ' On a busy HID control nothing is sent and MultiswitchWriteFlag is left unchanged, so
            ' the next read is parsed normally.
            If Not Me.Cd_HIDControl.ControlBusy Then
                Me.Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Me.MultiswitchWriteString)
                Me.MultiswitchWriteFlag = True
            Else
                MessageBox.Show("Gerät beschäftigt, Daten wurden nicht geschrieben !")
            End If
            ReadTimer.Enabled = Polling
        End If

    End Sub
    ''' <summary>
    ''' ReadLock is held from the start to the end of a HID send, and the tick's guard skips reads
    ''' in between.
    ''' </summary>
    Private Sub Cd_HIDControl_DeviceSendBeginn() Handles Cd_HIDControl.DeviceSendBeginn
        ReadLock = True
    End Sub
    Private Sub Cd_HIDControl_DeviceSendEnd() Handles Cd_HIDControl.DeviceSendEnd
        ReadLock = False
    End Sub
    ''' <summary>
    ''' Handles every successful buffer from USB, network or DockControlCLick. A failed read changes
    ''' nothing. The buffer is always stored and forwarded, but it is parsed into Cd_MultiswitchData
    ''' only when no write has just been made.
    ''' </summary>
    Private Sub Cd_HIDControl_myDeviceDataReceived(ByVal Index As Integer, ByVal ReadBuffer As String, ByVal Success As Boolean) Handles Cd_HIDControl.myDeviceDataReceived

        ' Daten lesen und union übergeben, Page auf dem Bildschirm updaten
        ' Controls updaten
        If Success Then

            ' The first successful buffer after a write only clears the flag, so
            ' Cd_MultiswitchData keeps its in-memory values for that round.
            If Me.MultiswitchWriteFlag Then
                Me.MultiswitchWriteFlag = False
            Else
                Cd_MultiswitchData.CreateStructureFromString(ReadBuffer)
            End If

            Me.MultiswitchReadString = ReadBuffer
            ' Handing the raw buffer to the network object gives it the latest device data, and
            ' MultiswitchReadString keeps it for the dock replay.
            Network.DeviceData = ReadBuffer
            Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
            ' Hier wird nur das Sichtbare Page-Control ausgewertet und angezeigt
            If dc_Settings.Visible = True Then
                Call set_UpdatatePage(Cd_MultiswitchData)
            End If

            ' Only pages whose dock control is visible are redrawn. The LED, relay and amplifier
            ' pages all depend on dc_Out.
            If dc_Out.Visible = True Then
                Call led_UpdatatePage(Cd_MultiswitchData)
            End If

            If dc_Out.Visible = True Then
                Call rel_UpdatatePage(Cd_MultiswitchData)
            End If

            If dc_Out.Visible = True Then
                Call amp_UpdatatePage(Cd_MultiswitchData)
            End If

            ' Unlike the other pages, the key page is updated on every successful buffer, whether
            ' or not it is visible.
            tas_UpdatatePage(Cd_MultiswitchData)

            If dc_aquastream.Visible = True Then
                Call as_UpdateAquastream(Cd_MultiswitchData)
            End If


        End If

    End Sub
#End Region
#Region "   DockControl Events"
    ''' <summary>
    ''' Hooks Enter on every dock control in the whole nested control tree. The exact-type test
    ''' skips subclasses of DockControl.
    ''' </summary>
    Private Sub DockControlClickInit()
        Dim List As New Collection
        FillObjectList(List, Controls)
        Dim temp As Control
        For Each temp In List
            If (temp.GetType Is GetType(TD.SandDock.DockControl)) Then
                Dim Dock As TD.SandDock.DockControl
                Dock = CType(temp, TD.SandDock.DockControl)
                AddHandler Dock.Enter, AddressOf DockControlCLick
            End If
        Next


    End Sub
    ''' <summary>
    ''' Replays the last stored buffer through the receive handler with Success set to True, so a
    ''' page that just gained focus is filled at once. Buffers of 60 characters or fewer are not
    ''' replayed.
    ''' </summary>
    Private Sub DockControlCLick(ByVal sender As Object, ByVal e As System.EventArgs)

        If MultiswitchReadString Is Nothing Then Exit Sub

        If MultiswitchReadString.Length > 60 Then
            Cd_HIDControl_myDeviceDataReceived(Cd_HIDDeviceIndex, MultiswitchReadString, True)
        End If

    End Sub
#End Region
#Region "   Sprache"
    ''' <summary>
    ''' Checks the main window's language every 500 ms and reapplies all texts only when it differs
    ''' from the language last applied.
    ''' </summary>
    Private Sub SoftTimer_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftTimer.Tick

        If Sprache <> frm_Main.Language Then
            Sprache = frm_Main.Language
            LanguageReplaceDynamicTexts(Texts, Sprache)
            ReplaceSoftwareTexts(Sprache)

        End If
    End Sub
    ''' <summary>
    ''' Fills the Texts field and the menu captions with strings looked up by key for the given
    ''' language. The Tetxs argument is not read; the Texts field is written directly.
    ''' </summary>
    Private Sub LanguageReplaceDynamicTexts(ByRef Tetxs As MessageStringsMultiswitch141, ByVal Lanuguage As String)

        Texts.J1NoSetText = frm_Main.DataBase.MultiswitchGetLanguageString("J1NoSetText", Lanuguage)
        Texts.J1SetText = frm_Main.DataBase.MultiswitchGetLanguageString("J1SetText", Lanuguage)

        Texts.J2NoSetText = frm_Main.DataBase.MultiswitchGetLanguageString("J2NoSetText", Lanuguage)
        Texts.J2SetText = frm_Main.DataBase.MultiswitchGetLanguageString("J2SetText", Lanuguage)

        Texts.J3NoSetText = frm_Main.DataBase.MultiswitchGetLanguageString("J3NoSetText", Lanuguage)
        Texts.J3SetText = frm_Main.DataBase.MultiswitchGetLanguageString("J3SetText", Lanuguage)

        Texts.J4NoSetText = frm_Main.DataBase.MultiswitchGetLanguageString("J4NoSetText", Lanuguage)
        Texts.J4SetText = frm_Main.DataBase.MultiswitchGetLanguageString("J4SetText", Lanuguage)

        Texts.J5NoSetText = frm_Main.DataBase.MultiswitchGetLanguageString("J5NoSetText", Lanuguage)
        Texts.J5SetText = frm_Main.DataBase.MultiswitchGetLanguageString("J5SetText", Lanuguage)

        ' The leading "&" makes the first letter of each menu caption its access key. The flash
        ' menu is looked up under the key "mnu_flashen".
        mnu_multiswitch.Text = "&" + frm_Main.DataBase.MultiswitchGetLanguageString("mnu_multiswitch", Lanuguage)
        mnu_MultiswitchSaveData.Text = "&" + frm_Main.DataBase.MultiswitchGetLanguageString("mnu_MultiswitchSaveData", Lanuguage)
        mnu_flash.Text = "&" + frm_Main.DataBase.MultiswitchGetLanguageString("mnu_flashen", Lanuguage)

        mnu_DisplayDefault.Text = "&" + frm_Main.DataBase.MultiswitchGetLanguageString("mnu_DisplayDefault", Lanuguage)


        Texts.MacroDeleteError = frm_Main.DataBase.MultiswitchGetLanguageString("MacroDeleteError", Lanuguage)
        Texts.MacroEnterName = frm_Main.DataBase.MultiswitchGetLanguageString("MacroEnterName", Lanuguage)
        Texts.MacroReadError = frm_Main.DataBase.MultiswitchGetLanguageString("MacroReadError", Lanuguage)
        Texts.MacroSelectMacro = frm_Main.DataBase.MultiswitchGetLanguageString("MacroSelectMacro", Lanuguage)
        Texts.MacroWriteError = frm_Main.DataBase.MultiswitchGetLanguageString("MacroWriteError", Lanuguage)

        Texts.Valid = frm_Main.DataBase.MultiswitchGetLanguageString("Valid", Lanuguage)
        Texts.ValidOs = frm_Main.DataBase.MultiswitchGetLanguageString("ValidOs", Lanuguage)
        Texts.ValidHw = frm_Main.DataBase.MultiswitchGetLanguageString("ValidHw", Lanuguage)
        Texts.InValid = frm_Main.DataBase.MultiswitchGetLanguageString("InValid", Lanuguage)
        Texts.Signatur = frm_Main.DataBase.MultiswitchGetLanguageString("Signatur", Lanuguage)
        Texts.FirmwareForDevice = frm_Main.DataBase.MultiswitchGetLanguageString("FirmwareForDevice", Lanuguage)
        Texts.NewFirmware = frm_Main.DataBase.MultiswitchGetLanguageString("NewFirmware", Lanuguage)
        Texts.OsNotValid = frm_Main.DataBase.MultiswitchGetLanguageString("OsNotValid", Lanuguage)
        Texts.OsValidWith = frm_Main.DataBase.MultiswitchGetLanguageString("OsValidWith", Lanuguage)
        Texts.OsFound = frm_Main.DataBase.MultiswitchGetLanguageString("OsFound", Lanuguage)
        Texts.FirmwareFound = frm_Main.DataBase.MultiswitchGetLanguageString("FirmwareFound", Lanuguage)
        Texts.FirmwareNotValid = frm_Main.DataBase.MultiswitchGetLanguageString("FirmwareNotValid", Lanuguage)
        Texts.FirmwareValidWith = frm_Main.DataBase.MultiswitchGetLanguageString("FirmwareValidWith", Lanuguage)
        Texts.HardwareFound = frm_Main.DataBase.MultiswitchGetLanguageString("HardwareFound", Lanuguage)
        Texts.HardwareNotValid = frm_Main.DataBase.MultiswitchGetLanguageString("HardwareNotValid", Lanuguage)
        Texts.HardwareValidWith = frm_Main.DataBase.MultiswitchGetLanguageString("HardwareValidWith", Lanuguage)
        Texts.DeviceIncompatible = frm_Main.DataBase.MultiswitchGetLanguageString("DeviceIncompatible", Lanuguage)
        Texts.FlashCaption = frm_Main.DataBase.MultiswitchGetLanguageString("FlashCaption", Lanuguage)
        Texts.FlashText = frm_Main.DataBase.MultiswitchGetLanguageString("FlashText", Lanuguage)
        Texts.FlashEndCaption = frm_Main.DataBase.MultiswitchGetLanguageString("FlashEndCaption", Lanuguage)
        Texts.FlashEndText = frm_Main.DataBase.MultiswitchGetLanguageString("FlashEndText", Lanuguage)

        Texts.AquastreamDeaerationMode = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamDeaerationMode", Lanuguage)
        Texts.AquastreamEmergencyFrequency = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamEmergencyFrequency", Lanuguage)
        Texts.AquastreamNotConnected = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamNotConnected", Lanuguage)
        Texts.AquastreamOk = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamOk", Lanuguage)
        Texts.AquastreamOverCurrent = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamOverCurrent", Lanuguage)
        Texts.AquastreamOverVoltage = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamOverVoltage", Lanuguage)
        Texts.AquastreamStandard = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamStandard", Lanuguage)
        Texts.AquastreamUnderVoltage = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamUnderVoltage", Lanuguage)
        Texts.AquastreamFrequency = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamFrequency", Lanuguage)
        Texts.AquastreamStatus = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamStatus", Lanuguage)
        Texts.AquastreamNoController = frm_Main.DataBase.MultiswitchGetLanguageString("AquastreamNoController", Lanuguage)


    End Sub
    ''' <summary>
    ''' Walks the control tree depth-first and adds each control before its children, so the flat
    ''' collection holds every nested control.
    ''' </summary>
    Private Sub FillObjectList(ByRef List As Collection, ByVal Ctrl As Control.ControlCollection)

        For Each item As Control In Ctrl
            List.Add(item, , , )
            FillObjectList(List, item.Controls)
        Next
    End Sub
    ''' <summary>
    ''' Translates controls whose exact type is MivoTix.Label, GroupBox, Button or DockControl,
    ''' using each control's Name as the lookup key.
    ''' </summary>
    Private Sub ReplaceSoftwareTexts(ByVal Language As String)
        Dim List As New Collection
        FillObjectList(List, Controls)
        Dim temp As Control

        For Each temp In List
            If (temp.GetType Is GetType(MivoTix.Label)) Then
                Dim TempLabel As MivoTix.Label
                TempLabel = CType(temp, MivoTix.Label)
                TempLabel.Text = frm_Main.DataBase.MultiswitchGetLanguageString(TempLabel.Name, Language)
            End If

            If (temp.GetType Is GetType(GroupBox)) Then
                Dim TempGbox As GroupBox
                TempGbox = CType(temp, GroupBox)
                TempGbox.Text = frm_Main.DataBase.MultiswitchGetLanguageString(TempGbox.Name, Language)
            End If

            If (temp.GetType Is GetType(Button)) Then
                Dim TempButton As Button
                TempButton = CType(temp, Button)
                ' Buttons with an empty Name are skipped, since the name is the lookup key.
                If TempButton.Name.Length <> 0 Then
                    TempButton.Text = frm_Main.DataBase.MultiswitchGetLanguageString(TempButton.Name, Language)
                End If
            End If

            If (temp.GetType Is GetType(TD.SandDock.DockControl)) Then
                Dim TempDock As TD.SandDock.DockControl
                TempDock = CType(temp, TD.SandDock.DockControl)
                TempDock.Text = frm_Main.DataBase.MultiswitchGetLanguageString(TempDock.Name, Language)
            End If
        Next



    End Sub
#End Region
#Region "   BitCalc"
    ''' <summary>
    ''' BitNumber is used as a mask, not a bit position. For example, setting &amp;H02 in &amp;H05
    ''' gives &amp;H07, and clearing &amp;H04 from &amp;H07 gives &amp;H03. The Integer and Byte
    ''' overloads below work the same way.
    ''' </summary>
    Private Sub SetBit(ByRef BitSource As Long, ByVal BitNumber As Long, ByVal BitValue As Boolean)
        Dim Temp As Long
        Temp = BitSource
        If BitValue = True Then
            'Setzen
            Temp = Temp Or BitNumber
            'Daten zurückschreiben
            BitSource = Temp
        Else
            'Löschen
            Temp = (Not BitNumber) And Temp
            'Daten zurückschreiben
            BitSource = Temp
        End If

    End Sub
    Private Sub SetBit(ByRef BitSource As Integer, ByVal BitNumber As Integer, ByVal BitValue As Boolean)
        Dim Temp As Integer
        Temp = BitSource
        If BitValue = True Then
            'Setzen
            Temp = Temp Or BitNumber
            'Daten zurückschreiben
            BitSource = Temp
        Else
            'Löschen
            Temp = (Not BitNumber) And Temp
            'Daten zurückschreiben
            BitSource = Temp
        End If
    End Sub
    Private Sub SetBit(ByRef BitSource As Byte, ByVal BitNumber As Byte, ByVal BitValue As Boolean)
        Dim Temp As Byte
        Temp = BitSource
        Dim t2 As Byte
        If BitValue = True Then
            'Setzen
            Temp = Temp Or BitNumber
            'Daten zurückschreiben
            BitSource = Temp
        Else
            'Löschen
            t2 = Byte.MaxValue Xor (BitNumber)
            ' Xor with Byte.MaxValue inverts all eight bits of the mask, so the mask &H04 becomes
            ' &HFB, and And-ing with it clears just that bit.
            Temp = t2 And Temp
            'Daten zurückschreiben
            BitSource = Temp
        End If

    End Sub
    ''' <summary>
    ''' Returns True only when every bit in the mask is set in the source. Source &amp;H05 with mask
    ''' &amp;H04 gives True, with mask &amp;H06 gives False, and a mask of 0 always gives True.
    ''' </summary>
    Private Function GetBit(ByVal Bitsource As Long, ByVal BitNumber As Long) As Boolean
        Dim Temp As Long = 0
        Dim BitTemp As Long
        BitTemp = BitNumber
        Temp = Bitsource And BitTemp
        If Temp = BitTemp Then
            GetBit = True
        Else
            GetBit = False
        End If
    End Function
    Private Function GetBit(ByVal Bitsource As Integer, ByVal BitNumber As Integer) As Boolean
        Dim Temp As Integer = 0
        Dim BitTemp As Integer
        BitTemp = BitNumber
        Temp = Bitsource And BitTemp
        If Temp = BitTemp Then
            GetBit = True
        Else
            GetBit = False
        End If
    End Function
    Private Function GetBit(ByVal Bitsource As Byte, ByVal BitNumber As Byte) As Boolean
        Dim Temp As Byte = 0
        Dim BitTemp As Byte
        BitTemp = BitNumber
        Temp = Bitsource And BitTemp
        If Temp = BitTemp Then
            GetBit = True
        Else
            GetBit = False
        End If
    End Function

#End Region
#Region "   Sonstige Funktionen"

    ''' <summary>
    ''' Fills the settings page from the parsed device data. Version numbers are stored times 100,
    ''' so a firmware value of 123 shows as "1.23".
    ''' </summary>
    Private Sub set_UpdatatePage(ByVal Data As myTranslationClasses.multiswitch_Rev141)
        set_Firmware.Text = (Data.FirmwareRevision / 100).ToString("F2")
        set_Os.Text = (Data.OS_Version / 100).ToString("F2")
        set_Hardware.Text = (Data.HardwareRevision / 100).ToString("F2")
        ' Zero padding fixes the width: a serial of 42 shows as "00042", and a flash count of 7
        ' shows as "0007".
        set_Serial.Text = Data.Serialnumber.ToString("D5")
        set_Flash.Text = Data.Flashcounter.ToString("D4")
        ' The year is stored as an offset from 2000, so month 3 and year 9 show as "03 / 2009".
        set_Date.Text = Data.ProductionMonth.ToString("D2") & " / " & (Data.ProductionYear + 2000).ToString
        ' A cleared jumper bit selects the "set" text and a set bit selects the "not set" text; J2
        ' to J5 follow the same rule.
        If GetBit(CByte(Data.JumperSettings), myTranslationClasses.multiswitch_Rev141.JumperSettingsRegister.J1) = False Then
            set_J1Text.Text = Texts.J1SetText
        Else
            set_J1Text.Text = Texts.J1NoSetText
        End If

        If GetBit(CByte(Data.JumperSettings), myTranslationClasses.multiswitch_Rev141.JumperSettingsRegister.J2) = False Then
            set_J2Text.Text = Texts.J2SetText
        Else
            set_J2Text.Text = Texts.J2NoSetText
        End If

        If GetBit(CByte(Data.JumperSettings), myTranslationClasses.multiswitch_Rev141.JumperSettingsRegister.J3) = False Then
            set_J3Text.Text = Texts.J3SetText
        Else
            set_J3Text.Text = Texts.J3NoSetText
        End If

        If GetBit(CByte(Data.JumperSettings), myTranslationClasses.multiswitch_Rev141.JumperSettingsRegister.J4) = False Then
            set_J4Text.Text = Texts.J4SetText
        Else
            set_J4Text.Text = Texts.J4NoSetText
        End If

        If GetBit(CByte(Data.JumperSettings), myTranslationClasses.multiswitch_Rev141.JumperSettingsRegister.J5) = False Then
            set_J5Text.Text = Texts.J5SetText
        Else
            set_J5Text.Text = Texts.J5NoSetText
        End If


    End Sub

    Private Sub mnu_DisplayDefault_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_DisplayDefault.Activate
        Me.DocumentContainer.Manager.SetLayout(DockTabLayoutDefault)
    End Sub
    Private Sub mnu_MultiswitchSaveData_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_MultiswitchSaveData.Activate
        WriteToDevice(Cd_MultiswitchData, myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.FinishTransfer)
    End Sub
    ''' <summary>
    ''' Sends the chosen .afd4 file to Flash together with the current device data, opening the
    ''' dialog in the firmwareupdates folder under the application's start path.
    ''' </summary>
    Private Sub mnu_flash_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_flash.Activate
        Dim Open As New System.Windows.Forms.OpenFileDialog
        Open.Filter = "MivoTix Flash File afd4 (*.afd4)|*.afd4"
        Open.FilterIndex = 1
        Open.InitialDirectory = Application.StartupPath + "\firmwareupdates"

        If (Open.ShowDialog = DialogResult.OK) AndAlso (Open.FileName IsNot Nothing) Then
            Flash(Open.FileName.ToString, 0, Cd_MultiswitchData)
        End If

    End Sub
    ''' <summary>
    ''' Splits a value into two bytes, high byte first: 300 gives h = 1 and l = 44, so Bytes becomes
    ''' {1, 44}. Values outside 0 to 65535 make CByte throw an OverflowException, and Bytes must
    ''' hold at least two elements.
    ''' </summary>
    Private Sub IntToBytes(ByVal Value As Integer, ByRef Bytes() As Byte)
        Dim h As Integer
        Dim l As Integer

        h = Value \ 256
        l = Value - h * 256

        Bytes(0) = CByte(h)
        Bytes(1) = CByte(l)

    End Sub
    ''' <summary>
    ''' Reverses IntToBytes by reading the high byte at index and the low byte at index + 1: {1, 44}
    ''' gives 300. The buffer must hold index + 1.
    ''' </summary>
    Private Function GetInt16(ByVal Buffer() As Byte, ByVal index As Integer) As Integer
        Return 256 * Buffer(index) + Buffer(index + 1)

    End Function

#End Region

End Class
