''' <summary>
''' Main MDI window that finds attached USB HID devices and stored network devices, keeps their
''' records in an internal database, and opens one child window for each reachable device. On load
''' it connects both databases and restores its own window parameters. It then registers the product
''' IDs to listen for, starts the USB layer, syncs each attached device into the database, probes
''' network devices over TCP, builds the language menu and creates the device windows. Each device
''' window is tied by a shared index to three ArrayLists and one WindowBar button, and
''' OpenCloseMdiChild and the rescan handler depend on that alignment. A rescan closes every window,
''' restarts USB and reruns the same discovery steps. Minimizing hides the form to the tray icon,
''' and the window size and current language are written back on closing.
''' </summary>
Public Class frm_Main
    Structure myWindowsStruct
        Public MDIChildNr As Integer
        Public DeviceID As Integer
        Public WindowID As Integer
    End Structure

    Const myDatabaseFilename As String = "norvoza.mdb"
    Const myInternDatabaseFilename As String = "norvozadata.mdb"
    '==================================================================
    ' Definitions
    '------------------------------------------------------------------
    Const ShowNewDeviceInWindow As Boolean = True

    ''' <summary>
    ''' Default read interval for new device records only. The update path in ParseDeviceDatabase
    ''' never touches DeviceReadTimer, so a known device keeps its stored interval.
    ''' </summary>
    Private Const Standard_ReadIntervall As Integer = 1
    ''' <summary>
    ''' Default logging interval, written only when ParseDeviceDatabase adds a new record. Existing
    ''' records keep whatever DeviceLoggingTimer they already hold.
    ''' </summary>
    Private Const Standard_LoggingIntervall As Integer = 5
    ''' <summary>
    ''' Used only as the password argument when OnLoad connects the internal database. The main
    ''' database is opened with an empty password.
    ''' </summary>
    Const DataBasePassword As String = "DATABASE_PASSWORD"
    ''' <summary>
    ''' Main window parameters: loaded from the internal database in OnLoad, Size_X and Size_Y
    ''' updated by frm_Main_Resize, and handed to the database in OnClosing.
    ''' </summary>
    Private myWindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
    '==================================================================


#Region " Device Controls "
    ''' <summary>
    ''' Shared and WithEvents so the Shared handlers below can bind with Handles, and so the Shared
    ''' ParseDeviceDatabase can read DeviceArray and read devices without a form instance.
    ''' </summary>
    Friend Shared WithEvents HIDControl As New MyUSB.HidControl

#End Region

    ''' <summary>
    ''' One-shot timer that finishes startup after OnLoad has returned; StartTimer_Tick disables it
    ''' on its first tick.
    ''' </summary>
    Dim WithEvents StartTimer As New Timer


#Region " Variables "
    ''' <summary>
    ''' Starts as the default and is replaced by AddLanguageItem with the entry flagged Load.
    ''' ChangeLanguage replaces it again when the user picks a menu entry, and OnClosing passes its
    ''' final value to the database.
    ''' </summary>
    Friend Shared Language As String = "Deutsch"
    ''' <summary>
    ''' Main database: used for language strings, the language list and saving the main window
    ''' parameters. Shared so the Shared members can reach it.
    ''' </summary>
    Friend Shared DataBase As New DatabaseAccess
    ''' <summary>
    ''' Internal database holding device records and window parameters. Every device lookup, insert
    ''' and update in this form goes through it.
    ''' </summary>
    Friend Shared DataBaseIntern As New DatabaseAccess
    Friend Shared HelpFile As String
    'Variablen für MDI Windows 
    Dim MdiWindowLinks As New ArrayList
    ''' <summary>
    ''' MdiWindowLinks, MdiDeviceInformations, MdiDeleteWindowState and WindowBar.Items are parallel
    ''' lists. CreateDeviceWindows appends exactly one entry to each per window, and
    ''' OpenCloseMdiChild uses one index i into all four. Adding to one list without the others
    ''' shifts every later button onto the wrong window.
    ''' </summary>
    Dim MdiDeviceInformations As New ArrayList
    ''' <summary>
    ''' Friend Shared so it can be written from outside this form. OpenCloseMdiChild reads a Nothing
    ''' entry as a closed window that must be rebuilt, and any other entry as an open window that
    ''' only needs focus.
    ''' </summary>
    Friend Shared MdiDeleteWindowState As New ArrayList
#End Region


#Region " Konstruktor "

    Public Sub New()
        MyBase.New()
        'Dieser Aufruf ist für den Windows Form-Designer erforderlich.
        InitializeComponent()
    End Sub

#End Region

    ''' <summary>
    ''' Startup sequence, whose order matters. The databases are connected before anything reads
    ''' window parameters, device records or language strings. The product IDs are registered before
    ''' USBInit. Connection data is reset before devices are parsed, and the language is chosen
    ''' before texts are replaced and copied into the tray menu.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As EventArgs)
        ' The main database is compacted before the connection to it is opened. Both calls use the
        ' same path under the startup folder's database directory.
        DataBase.compactAccessDB(Application.StartupPath & "\database\" & myDatabaseFilename, "")
        DataBase.ConnectToDatabase(Application.StartupPath & "\database\" & myDatabaseFilename, "")
        DataBaseIntern.ConnectToDatabase(Application.StartupPath & "\database\" & myInternDatabaseFilename, DataBasePassword)
        HelpFile = Application.StartupPath & "\help\" & "norvozahelp.chm"
        'Load Window defaults
        myWindowParameter.DeviceID = 9999
        ' DeviceID is set to the fixed value just before this call, the same way
        ' CreateDeviceWindows sets each device's own DeviceID before its load. Me is passed so the
        ' loaded parameters can be applied to this form.
        DataBaseIntern.LoadWindowParameter(myWindowParameter, Me)
        ' The HID control joins the form's Controls before USBInit runs.
        Controls.Add(HIDControl)
        '-------------------------------------------------------------
        ' Set the norvoza devices to listen
        '-------------------------------------------------------------
        HIDControl.PIDArray.Add(MyUSB.ACPID.aquaeroRev4)
        HIDControl.PIDArray.Add(MyUSB.ACPID.multiswitchRev141)
        HIDControl.PIDArray.Add(MyUSB.ACPID.tubemeterRev1)
        HIDControl.PIDArray.Add(MyUSB.ACPID.turboplexRev1)
        '-------------------------------------------------------------
        ' Initialize USB Connection
        '-------------------------------------------------------------
        HIDControl.USBInit()

        '-------------------------------------------------------------
        ' Init database configuration for USB connected devices
        '-------------------------------------------------------------
        DataBaseIntern.ResetDeviceConnectionData()
        ' Runs after ResetDeviceConnectionData, so records of the currently attached USB devices
        ' receive fresh connection data. CheckNetworkDevices then rewrites the state of the
        ' network records, and CreateDeviceWindows reads the result of both.
        Call ParseDeviceDatabase()
        CheckNetworkDevices()
        Dim mySpracheList() As DataBaseAccessDeclerations.myLanguage
        ' Fills mySpracheList, which AddLanguageItem turns into menu entries while also picking
        ' the current Language.
        DataBase.NorvozaGetLanguageList(mySpracheList)
        AddLanguageItem(mySpracheList)
        ' Must follow AddLanguageItem, because it translates with the Language chosen there.
        LanguageReplaceDynamicTexts(Language)
        CreateDeviceWindows()

        ' MenuItems.Add copies the caption as it is now, so the tray entries keep the load-time
        ' translation. Later calls to LanguageReplaceDynamicTexts do not rename them. The tray
        ' entries call the same handlers as the main menu items.
        TrayMenue.MenuItems.Add(mnu_HelpNorvoza.Text, AddressOf mnu_HelpNorvoza_Activate)
        TrayMenue.MenuItems.Add(mnu_FindUsbDevice.Text, AddressOf mnu_FindUsbDevice_Activate)
        TrayMenue.MenuItems.Add(mnu_FindNetworkDevice.Text, AddressOf mnu_FindNetworkDevice_Activate)

        'StartTimer to open the forms after everything is loaded
        StartTimer.Interval = 100
        ' The first tick fires about 100 ms after enabling, once the message loop is running and
        ' the form has been shown.
        StartTimer.Enabled = True

        GC.Collect()
        Activate()
    End Sub


    ''' <summary>
    ''' Adds one menu button per language record and wires each to ChangeLanguage. The record whose
    ''' Load flag is set becomes the current Language and is marked with the icon. If several
    ''' records are flagged, the last one wins; if none is, Language keeps its default and no entry
    ''' is marked.
    ''' </summary>
    Private Sub AddLanguageItem(ByVal Data() As DataBaseAccessDeclerations.myLanguage)
        Dim AppPath As String
        Dim i As Integer

        AppPath = (Application.StartupPath & "\")
        For i = 0 To Data.Length - 1
            Dim i_mnu_Language As New TD.SandBar.MenuButtonItem

            With i_mnu_Language
                .Text = Data(i).Sprache
                If Data(i).Load Then
                    Language = Data(i).Sprache
                End If
            End With

            ' The new button is appended to mnu_Language, so menu order follows the order of the
            ' list from the database.
            mnu_Language.Items.AddRange(New TD.SandBar.ToolbarItemBase() {i_mnu_Language})
            ' All language buttons share ChangeLanguage, which tells them apart only through
            ' sender.
            AddHandler i_mnu_Language.Activate, AddressOf ChangeLanguage

            If Data(i).Load Then
                ' The icon file is loaded from the picture folder under the startup path and marks
                ' the active language.
                i_mnu_Language.Icon = New System.Drawing.Icon(AppPath & "picture\acicon.ico")
            End If

        Next i
    End Sub

    ''' <summary>
    ''' Makes the clicked menu entry the current language: its caption becomes Language, the marker
    ''' icon moves to it, and the main menu is retranslated. The CType casts assume every item in
    ''' mnu_Language is a MenuButtonItem, as AddLanguageItem creates them.
    ''' </summary>
    Private Sub ChangeLanguage(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim AppPath As String
        Dim i As Integer
        Dim set_mnu_Language As TD.SandBar.MenuButtonItem = CType(sender, TD.SandBar.MenuButtonItem)
        Language = set_mnu_Language.Text
        AppPath = (Application.StartupPath & "\")
        ' Clears the icon on every entry first, so only the clicked entry ends up marked.
        For i = 0 To mnu_Language.Items.Count - 1
            Dim resetLangItem As TD.SandBar.MenuButtonItem = mnu_Language.Items(i)
            resetLangItem.Icon = Nothing
        Next i
        set_mnu_Language.Icon = New System.Drawing.Icon(AppPath & "picture\acicon.ico")
        ' Only the main-menu captions set in LanguageReplaceDynamicTexts change here. Open device
        ' windows and the tray entries keep their text.
        LanguageReplaceDynamicTexts(Language)
    End Sub


    ''' <summary>
    ''' Only resyncs the database with the new device list. Windows and WindowBar buttons stay as
    ''' they are until a rescan through mnu_FindUsbDevice_Activate.
    ''' </summary>
    Public Shared Sub HIDControl_DeviceListChanged(ByVal myDeviceArray As MyUSB.myUserDeviceArray) Handles HIDControl.DeviceListChanged
        Call ParseDeviceDatabase()
    End Sub

    Public Shared Sub HIDControl_myDeviceDataReceived(ByVal Index As Integer, ByVal ReadBuffer As String, ByVal Success As Boolean) Handles HIDControl.myDeviceDataReceived
    End Sub

    ''' <summary>
    ''' Any removal, whatever Index or Devicename, shuts the whole USB layer down and starts it
    ''' again. Device windows and database records are not touched here.
    ''' </summary>
    Public Shared Sub HIDControl_myDeviceRemoved(ByVal Index As Integer, ByVal Devicename As String) Handles HIDControl.myDeviceRemoved
        With HIDControl
            .USBShutdown()
            .USBInit()
        End With
    End Sub

    ''' <summary>
    ''' Stores the window parameters last updated by frm_Main_Resize. It then reloads the language
    ''' list and passes it with the current Language to AquaeroUpdateLanguageList.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        DataBase.SetMainWindowParameter(myWindowParameter, Me)
        Dim Language_List As DataBaseAccessDeclerations.myLanguage()
        DataBase.NorvozaGetLanguageList(Language_List)
        DataBase.AquaeroUpdateLanguageList(Language, Language_List)
    End Sub

    ''' <summary>
    ''' Syncs every attached HID device from the expected vendor into the internal database. Each
    ''' device gets one direct read, parsed by the translation class matching its product ID. A
    ''' device not found by product string and serial gets a new record with default timers, profile
    ''' 0 and type 1. A known device has only its name, connection, path and versions refreshed
    ''' before UpdateDeviceInformation. Shared so the Shared DeviceListChanged handler can call it.
    ''' </summary>
    Public Shared Sub ParseDeviceDatabase()
        Dim i As Integer
        Dim DeviceData As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim myDevice As MyUSB.myDeviceStruct
        Dim inData As Boolean


        For i = 0 To HIDControl.DeviceArray.Count - 1
            myDevice = HIDControl.DeviceArray(i)
            ' A device not yet in the database starts from an empty record, not from the previous device's.
            DeviceData = New DataBaseAccessDeclerations.myDeviceDataStruct
            ' Devices with any other vendor ID are skipped entirely, and none of the four product
            ' branches runs for them.
            If myDevice.DeviceVID = 3184 Then
                If myDevice.DevicePID = MyUSB.ACPID.aquaeroRev4 Then

                    Dim aquaeroDevice As New myTranslationClasses.aquaero_Rev4
                    ' The reply is parsed first. The inData flag passed into the read then decides
                    ' whether the parsed values are used; when it is False, nothing is written for
                    ' this device.
                    aquaeroDevice.CreateStructureFromString(HIDControl.DirectReadFromDevice(i, inData))
                    If inData = True Then
                        ' On a hit, the lookup fills DeviceData with the stored record, which the
                        ' Else branch then partly overwrites.
                        If Not DataBaseIntern.GetDeviceInformation_ByName("aquaero Revision 4", CStr(aquaeroDevice.Serialnumber), DeviceData) Then
                            ' A default name is applied only when the device reports none, and
                            ' only on this new-record path.
                            If aquaeroDevice.aquaero_Name Is Nothing Then
                                aquaeroDevice.aquaero_Name = "aquaero"
                            End If
                            DeviceData.DeviceName = aquaeroDevice.aquaero_Name
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            ' Val reads the leading number of the firmware text, so "1.25" gives
                            ' 1.25 × 100 = 125. Text with no leading number gives 0.
                            DeviceData.DeviceFirmwareVersion = Val(aquaeroDevice.Firmware_Name) * 100
                            DeviceData.DeviceHardwareVersion = aquaeroDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = aquaeroDevice.OS_Version
                            DeviceData.ProductName = "aquaero Revision 4"
                            DeviceData.DeviceSerial = CStr(aquaeroDevice.Serialnumber).Trim
                            DeviceData.DeviceReadTimer = Standard_ReadIntervall
                            DeviceData.DeviceLoggingTimer = Standard_LoggingIntervall
                            DeviceData.DeviceProfil = 0
                            ' Type 1 marks a USB record. CheckNetworkDevices only probes records
                            ' of type 2.
                            DeviceData.DeviceType = 1

                            DataBaseIntern.AddDeviceInformation(DeviceData)
                        Else
                            ' Only these fields are overwritten. Timers, profile, serial and
                            ' product name come from the lookup and pass unchanged to
                            ' UpdateDeviceInformation.
                            DeviceData.DeviceName = aquaeroDevice.aquaero_Name
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceFirmwareVersion = Val(aquaeroDevice.Firmware_Name) * 100
                            DeviceData.DeviceHardwareVersion = aquaeroDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = aquaeroDevice.OS_Version
                            DeviceData.DeviceType = 1
                            DataBaseIntern.UpdateDeviceInformation(DeviceData)
                        End If
                    End If
                End If

                If myDevice.DevicePID = MyUSB.ACPID.tubemeterRev1 Then

                    Dim tubemeterDevice As New myTranslationClasses.tubemeter_Rev1
                    tubemeterDevice.CreateStructureFromString(HIDControl.DirectReadFromDevice(i, inData))
                    If inData = True Then
                        ' Same add-or-update pattern as above. Here both paths set DeviceName to
                        ' the fixed product string, so any stored name is replaced at each sync,
                        ' and FirmwareRevision is stored as read, without scaling.
                        If Not DataBaseIntern.GetDeviceInformation_ByName("tubemeter Revision 1", CStr(tubemeterDevice.Serialnumber), DeviceData) Then
                            DeviceData.DeviceName = "tubemeter Revision 1"
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceHardwareVersion = tubemeterDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = tubemeterDevice.OS_Version
                            DeviceData.DeviceFirmwareVersion = tubemeterDevice.FirmwareRevision
                            DeviceData.ProductName = "tubemeter Revision 1"
                            DeviceData.DeviceSerial = CStr(tubemeterDevice.Serialnumber).Trim
                            DeviceData.DeviceReadTimer = Standard_ReadIntervall
                            DeviceData.DeviceLoggingTimer = Standard_LoggingIntervall
                            DeviceData.DeviceProfil = 0
                            DeviceData.DeviceType = 1
                            DataBaseIntern.AddDeviceInformation(DeviceData)
                        Else
                            DeviceData.DeviceName = "tubemeter Revision 1"
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceHardwareVersion = tubemeterDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = tubemeterDevice.OS_Version
                            DeviceData.DeviceFirmwareVersion = tubemeterDevice.FirmwareRevision
                            DeviceData.DeviceType = 1
                            DataBaseIntern.UpdateDeviceInformation(DeviceData)
                        End If
                    End If
                End If

                If myDevice.DevicePID = MyUSB.ACPID.multiswitchRev141 Then

                    Dim multiswitchDevice As New myTranslationClasses.multiswitch_Rev141
                    multiswitchDevice.CreateStructureFromString(HIDControl.DirectReadFromDevice(i, inData))
                    If inData = True Then
                        ' Same pattern as the branch above: the fixed product string is the name
                        ' on both paths, and the firmware revision is copied unscaled.
                        If Not DataBaseIntern.GetDeviceInformation_ByName("multiswitch Revision 141", CStr(multiswitchDevice.Serialnumber), DeviceData) Then
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceHardwareVersion = multiswitchDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = multiswitchDevice.OS_Version
                            DeviceData.DeviceFirmwareVersion = multiswitchDevice.FirmwareRevision
                            DeviceData.ProductName = "multiswitch Revision 141"
                            DeviceData.DeviceName = "multiswitch Revision 141"
                            DeviceData.DeviceSerial = CStr(multiswitchDevice.Serialnumber).Trim
                            DeviceData.DeviceReadTimer = Standard_ReadIntervall
                            DeviceData.DeviceLoggingTimer = Standard_LoggingIntervall
                            DeviceData.DeviceProfil = 0
                            DeviceData.DeviceType = 1
                            DataBaseIntern.AddDeviceInformation(DeviceData)
                        Else
                            DeviceData.DeviceName = "multiswitch Revision 141"
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceHardwareVersion = multiswitchDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = multiswitchDevice.OS_Version
                            DeviceData.DeviceFirmwareVersion = multiswitchDevice.FirmwareRevision
                            DeviceData.DeviceType = 1
                            DataBaseIntern.UpdateDeviceInformation(DeviceData)
                        End If
                    End If
                End If

                If myDevice.DevicePID = MyUSB.ACPID.turboplexRev1 Then

                    Dim turboplexDevice As New myTranslationClasses.turboplex_Rev1
                    turboplexDevice.CreateStructureFromString(HIDControl.DirectReadFromDevice(i, inData))
                    If inData = True Then
                        ' Same pattern again for the last product ID. Only the new-record path
                        ' sets the serial, timers and profile.
                        If Not DataBaseIntern.GetDeviceInformation_ByName("turboplex Revision 1", CStr(turboplexDevice.Serialnumber), DeviceData) Then
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceHardwareVersion = turboplexDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = turboplexDevice.OS_Version
                            DeviceData.DeviceFirmwareVersion = turboplexDevice.FirmwareRevision
                            DeviceData.ProductName = "turboplex Revision 1"
                            DeviceData.DeviceName = "turboplex Revision 1"
                            DeviceData.DeviceSerial = CStr(turboplexDevice.Serialnumber).Trim
                            DeviceData.DeviceReadTimer = Standard_ReadIntervall
                            DeviceData.DeviceLoggingTimer = Standard_LoggingIntervall
                            DeviceData.DeviceProfil = 0
                            DeviceData.DeviceType = 1
                            DataBaseIntern.AddDeviceInformation(DeviceData)
                        Else
                            DeviceData.DeviceName = "turboplex Revision 1"
                            DeviceData.DeviceConnection = "USB"
                            DeviceData.DeviceConnectionString = HIDControl.DeviceArray(i).DevicePathName
                            DeviceData.DeviceHardwareVersion = turboplexDevice.HardwareRevision
                            DeviceData.DeviceOSVersion = turboplexDevice.OS_Version
                            DeviceData.DeviceFirmwareVersion = turboplexDevice.FirmwareRevision
                            DeviceData.DeviceType = 1
                            DataBaseIntern.UpdateDeviceInformation(DeviceData)
                        End If
                    End If
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Probes each stored record of type 2 with a TCP connect and writes its connection state back
    ''' to the internal database. CreateDeviceWindows later skips records marked as unreachable.
    ''' </summary>
    Private Sub CheckNetworkDevices()
        Dim iDeviceList() As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim i As Integer
        Dim NetClient As Net.Sockets.TcpClient

        DataBaseIntern.GetDevicesToShow(iDeviceList)
        ' With no records to show there is nothing to probe.
        If iDeviceList Is Nothing Then Exit Sub
        For i = 0 To iDeviceList.Length - 1
            With iDeviceList(i)
                If .DeviceType = 2 Then 'Network Device
                    'check if a network Device is online

                    NetClient = New Net.Sockets.TcpClient
                    Try
                        ' Connects to the host in DeviceConnectionString on NetworkRecivePort. The
                        ' call is synchronous, so each unreachable host holds up the UI thread
                        ' until the attempt fails.
                        NetClient.Connect(.DeviceConnectionString, iDeviceList(i).NetworkRecivePort)
                        .DeviceConnection = "Network"
                    Catch ex As System.Exception
                        ' Any exception, such as a name lookup failure, a refused connection or a
                        ' timeout, marks the record "no connection".
                        .DeviceConnection = "no connection"
                    End Try
                    NetClient.Close()
                    ' The record is written back on both outcomes, so a device that was reachable
                    ' before is marked offline once a probe fails.
                    DataBaseIntern.UpdateDeviceInformation(iDeviceList(i))
                End If
            End With
        Next
    End Sub

    '###################################################################################################################################################
    ' Create a window for every device
    '###################################################################################################################################################
    Public Sub CreateDeviceWindows()
        ' Creates one MDI child, WindowBar button and set of list entries for each record whose
        ' ProductName matches one of the four forms and whose connection is not "no connection".
        ' It only appends and never clears, so a caller that runs it again must clear the lists
        ' and WindowBar first, as mnu_FindUsbDevice_Activate does.
        Dim iDeviceList() As DataBaseAccessDeclerations.myDeviceDataStruct

        Dim i As Integer
        Dim iMDIwindow As frm_tubemeter_Rev1   'Fensterpointer
        Dim iMDIwindow_multiswitch As frm_multiswitch_Rev141
        Dim iMDIwindow_aquaero As frm_aquaero_Rev4
        Dim iMDIwindow_turboplex As frm_turboplex_Rev1

        ' One structure is reused for every window. Only DeviceID is reset before each load, so
        ' other fields keep earlier values unless LoadWindowParameter overwrites them.
        Dim WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct

        DataBaseIntern.GetDevicesToShow(iDeviceList)
        If iDeviceList Is Nothing Then Exit Sub
        For i = 0 To iDeviceList.GetUpperBound(0)

            ' Records with an unmatched product string get no window and no button, so they take
            ' no index in the parallel lists.
            If iDeviceList(i).ProductName = "tubemeter Revision 1" And Not (iDeviceList(i).DeviceConnection = "no connection") Then
                iMDIwindow = New frm_tubemeter_Rev1

                iMDIwindow.MdiParent = Me
                iMDIwindow.DeviceData = iDeviceList(i)
                ' These two form types are shown before their window parameters are loaded. The
                ' frm_aquaero_Rev4 and frm_turboplex_Rev1 branches load first and show afterwards.
                iMDIwindow.Show()

                WindowParameter.DeviceID = iDeviceList(i).DeviceID
                DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow)

                iMDIwindow.WindowParameter = WindowParameter
                ' Count is read before the Add calls below, so the value equals this window's
                ' future index. With two windows already listed, this one gets 2.
                iMDIwindow.WindowArrayId = MdiWindowLinks.Count

                'Create a button for this window
                Dim myTubometerItem As New TD.SandBar.ButtonItem
                With myTubometerItem
                    .BeginGroup = True
                    .Text = iDeviceList(i).ProductName
                    If iDeviceList(i).DeviceConnection = "Network" Then
                        ' Network devices get their access name appended, e.g. a product string
                        ' followed by " Net: Lab".
                        myTubometerItem.Text = myTubometerItem.Text & " Net: " & iDeviceList(i).NetworkAccessName
                    End If
                End With
                WindowBar.Items.AddRange(New TD.SandBar.ToolbarItemBase() {myTubometerItem})
                AddHandler myTubometerItem.Activate, AddressOf OpenCloseMdiChild
                ' Raising FlashenBeendet on any child starts a full rescan, which also closes this
                ' window and rebuilds it.
                AddHandler iMDIwindow.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate
                ' These three Adds and the WindowBar button added above must stay together to keep
                ' the shared index aligned.
                MdiWindowLinks.Add(iMDIwindow)
                MdiDeleteWindowState.Add(iMDIwindow)
                MdiDeviceInformations.Add(iDeviceList(i))

            End If

            '###################################################################################################################################################
            ' Create multiswitch window
            '###################################################################################################################################################
            If iDeviceList(i).ProductName = "multiswitch Revision 141" And Not (iDeviceList(i).DeviceConnection = "no connection") Then
                iMDIwindow_multiswitch = New frm_multiswitch_Rev141

                iMDIwindow_multiswitch.MdiParent = Me
                iMDIwindow_multiswitch.DeviceData = iDeviceList(i)
                iMDIwindow_multiswitch.Show()

                WindowParameter.DeviceID = iDeviceList(i).DeviceID
                DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow_multiswitch)

                iMDIwindow_multiswitch.WindowParameter = WindowParameter
                iMDIwindow_multiswitch.WindowArrayId = MdiWindowLinks.Count

                'Create a button for this window
                Dim mymultiswitchItem As New TD.SandBar.ButtonItem
                With mymultiswitchItem
                    .BeginGroup = True
                    .Text = iDeviceList(i).ProductName
                    If iDeviceList(i).DeviceConnection = "Network" Then
                        mymultiswitchItem.Text = mymultiswitchItem.Text & " Net: " & iDeviceList(i).NetworkAccessName
                    End If
                End With
                WindowBar.Items.AddRange(New TD.SandBar.ToolbarItemBase() {mymultiswitchItem})
                AddHandler mymultiswitchItem.Activate, AddressOf OpenCloseMdiChild
                AddHandler iMDIwindow_multiswitch.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate
                MdiWindowLinks.Add(iMDIwindow_multiswitch)
                MdiDeleteWindowState.Add(iMDIwindow_multiswitch)
                MdiDeviceInformations.Add(iDeviceList(i))
            End If
            '###################################################################################################################################################
            ' Create aquaero window
            '###################################################################################################################################################
            If iDeviceList(i).ProductName = "aquaero Revision 4" And Not (iDeviceList(i).DeviceConnection = "no connection") Then

                iMDIwindow_aquaero = New frm_aquaero_Rev4
                iMDIwindow_aquaero.MdiParent = Me
                iMDIwindow_aquaero.DeviceData = iDeviceList(i)

                WindowParameter.DeviceID = iDeviceList(i).DeviceID
                DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow_aquaero)

                iMDIwindow_aquaero.WindowParameter = WindowParameter
                iMDIwindow_aquaero.WindowArrayId = MdiWindowLinks.Count
                ' This form type is shown only after its window parameters and WindowArrayId have
                ' been assigned.
                iMDIwindow_aquaero.Show()

                'Create a button for this window
                Dim myAquaeroItem As New TD.SandBar.ButtonItem
                With myAquaeroItem
                    .BeginGroup = True
                    ' The button uses the stored DeviceName rather than the product string. A
                    ' network device named "Pump" with access name "Lab" shows "Pump - (Lab)".
                    .Text = iDeviceList(i).DeviceName
                    If iDeviceList(i).DeviceConnection = "Network" Then
                        myAquaeroItem.Text = myAquaeroItem.Text & " - (" & iDeviceList(i).NetworkAccessName & ")"
                    End If
                End With
                WindowBar.Items.AddRange(New TD.SandBar.ToolbarItemBase() {myAquaeroItem})

                AddHandler myAquaeroItem.Activate, AddressOf OpenCloseMdiChild
                AddHandler iMDIwindow_aquaero.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate

                MdiWindowLinks.Add(iMDIwindow_aquaero)
                MdiDeleteWindowState.Add(iMDIwindow_aquaero)
                MdiDeviceInformations.Add(iDeviceList(i))
            End If
            '###################################################################################################################################################
            ' Create turboplex window
            '###################################################################################################################################################
            If iDeviceList(i).ProductName = "turboplex Revision 1" And Not (iDeviceList(i).DeviceConnection = "no connection") Then

                iMDIwindow_turboplex = New frm_turboplex_Rev1
                iMDIwindow_turboplex.MdiParent = Me
                iMDIwindow_turboplex.DeviceData = iDeviceList(i)

                WindowParameter.DeviceID = iDeviceList(i).DeviceID
                DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow_turboplex)

                iMDIwindow_turboplex.WindowParameter = WindowParameter
                iMDIwindow_turboplex.WindowArrayId = MdiWindowLinks.Count
                iMDIwindow_turboplex.Show()

                'Create a button for this window
                Dim myturboplexItem As New TD.SandBar.ButtonItem
                With myturboplexItem
                    .BeginGroup = True
                    .Text = iDeviceList(i).DeviceName
                    If iDeviceList(i).DeviceConnection = "Network" Then
                        myturboplexItem.Text = myturboplexItem.Text & " - (" & iDeviceList(i).NetworkAccessName & ")"
                    End If
                End With
                WindowBar.Items.AddRange(New TD.SandBar.ToolbarItemBase() {myturboplexItem})

                AddHandler myturboplexItem.Activate, AddressOf OpenCloseMdiChild
                AddHandler iMDIwindow_turboplex.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate

                MdiWindowLinks.Add(iMDIwindow_turboplex)
                MdiDeleteWindowState.Add(iMDIwindow_turboplex)
                MdiDeviceInformations.Add(iDeviceList(i))
            End If
        Next
    End Sub

    ''' <summary>
    ''' Handles every WindowBar button. It walks the indices, picks the one whose button is the
    ''' sender by reference, and acts on the window type stored at that index. A slot marked Nothing
    ''' in MdiDeleteWindowState gets a new form built as in CreateDeviceWindows, stored back at the
    ''' same index; any other slot only has its window activated.
    ''' </summary>
    Private Sub OpenCloseMdiChild(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim i As Integer
        For i = 0 To WindowBar.Items.Count - 1
            '++++++++++++ aquaero ++++++++++++
            If MdiWindowLinks(i).GetType Is GetType(frm_aquaero_Rev4) And sender Is WindowBar.Items(i) Then
                Dim ActiveWindow As frm_aquaero_Rev4 = CType(MdiWindowLinks(i), frm_aquaero_Rev4)
                Dim ActiveDeleteWindow As frm_aquaero_Rev4 = CType(MdiDeleteWindowState(i), frm_aquaero_Rev4)

                If ActiveDeleteWindow Is Nothing Then
                    ' open window

                    Dim DeviceInfo As DataBaseAccessDeclerations.myDeviceDataStruct = CType(MdiDeviceInformations(i), DataBaseAccessDeclerations.myDeviceDataStruct)
                    ' The reopened window gets the device record stored when the slot was created,
                    ' not a fresh read from the database.
                    Dim iMDIwindow As New frm_aquaero_Rev4
                    iMDIwindow.MdiParent = Me
                    iMDIwindow.DeviceData = DeviceInfo
                    iMDIwindow.Show()

                    Dim WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
                    WindowParameter.DeviceID = DeviceInfo.DeviceID
                    DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow)
                    iMDIwindow.WindowParameter = WindowParameter
                    ' Reusing index i instead of appending keeps the window, its button and its
                    ' device record on the same slot.
                    iMDIwindow.WindowArrayId = i
                    MdiWindowLinks(i) = iMDIwindow
                    MdiDeleteWindowState(i) = iMDIwindow
                    AddHandler iMDIwindow.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate
                    ' Net width is unchanged, but each assignment raises Resize, so
                    ' frm_Main_Resize records the size twice and the MDI layout is recomputed
                    ' after the new child appears.
                    Width = Width + 1
                    Width = Width - 1

                Else
                    ' focus window
                    ActiveWindow.Activate()
                End If

            End If

            '++++++++++++ multiswitch ++++++++++++
            If MdiWindowLinks(i).GetType Is GetType(frm_multiswitch_Rev141) And sender Is WindowBar.Items(i) Then
                Dim ActiveWindow As frm_multiswitch_Rev141 = CType(MdiWindowLinks(i), frm_multiswitch_Rev141)
                Dim ActiveDeleteWindow As frm_multiswitch_Rev141 = CType(MdiDeleteWindowState(i), frm_multiswitch_Rev141)
                ' Same open-or-focus logic as the block above, for this form type.
                If ActiveDeleteWindow Is Nothing Then
                    ' open window
                    Dim DeviceInfo As DataBaseAccessDeclerations.myDeviceDataStruct = CType(MdiDeviceInformations(i), DataBaseAccessDeclerations.myDeviceDataStruct)
                    Dim iMDIwindow As New frm_multiswitch_Rev141
                    iMDIwindow.MdiParent = Me
                    iMDIwindow.DeviceData = DeviceInfo
                    iMDIwindow.Show()

                    Dim WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
                    WindowParameter.DeviceID = DeviceInfo.DeviceID
                    DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow)
                    iMDIwindow.WindowParameter = WindowParameter
                    iMDIwindow.WindowArrayId = i
                    MdiWindowLinks(i) = iMDIwindow
                    MdiDeleteWindowState(i) = iMDIwindow
                    AddHandler iMDIwindow.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate
                    Width = Width + 1
                    Width = Width - 1

                Else
                    ' focus window
                    ActiveWindow.Activate()
                End If
            End If

            '++++++++++++ tubemeter ++++++++++++
            If MdiWindowLinks(i).GetType Is GetType(frm_tubemeter_Rev1) And sender Is WindowBar.Items(i) Then
                Dim ActiveWindow As frm_tubemeter_Rev1 = CType(MdiWindowLinks(i), frm_tubemeter_Rev1)
                Dim ActiveDeleteWindow As frm_tubemeter_Rev1 = CType(MdiDeleteWindowState(i), frm_tubemeter_Rev1)

                ' Same open-or-focus logic, for this form type.
                If ActiveDeleteWindow Is Nothing Then
                    ' open window
                    Dim DeviceInfo As DataBaseAccessDeclerations.myDeviceDataStruct = CType(MdiDeviceInformations(i), DataBaseAccessDeclerations.myDeviceDataStruct)
                    Dim iMDIwindow As New frm_tubemeter_Rev1
                    iMDIwindow.MdiParent = Me
                    iMDIwindow.DeviceData = DeviceInfo
                    iMDIwindow.Show()

                    Dim WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
                    WindowParameter.DeviceID = DeviceInfo.DeviceID
                    DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow)
                    iMDIwindow.WindowParameter = WindowParameter
                    iMDIwindow.WindowArrayId = i
                    MdiWindowLinks(i) = iMDIwindow
                    MdiDeleteWindowState(i) = iMDIwindow
                    AddHandler iMDIwindow.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate
                    Width = Width + 1
                    Width = Width - 1

                Else
                    ' focus window
                    ActiveWindow.Activate()
                End If
            End If

            '++++++++++++ turboplex ++++++++++++
            If MdiWindowLinks(i).GetType Is GetType(frm_turboplex_Rev1) And sender Is WindowBar.Items(i) Then
                Dim ActiveWindow As frm_turboplex_Rev1 = CType(MdiWindowLinks(i), frm_turboplex_Rev1)
                Dim ActiveDeleteWindow As frm_turboplex_Rev1 = CType(MdiDeleteWindowState(i), frm_turboplex_Rev1)

                ' Same open-or-focus logic, for the last form type.
                If ActiveDeleteWindow Is Nothing Then
                    ' open window
                    Dim DeviceInfo As DataBaseAccessDeclerations.myDeviceDataStruct = CType(MdiDeviceInformations(i), DataBaseAccessDeclerations.myDeviceDataStruct)
                    Dim iMDIwindow As New frm_turboplex_Rev1
                    iMDIwindow.MdiParent = Me
                    iMDIwindow.DeviceData = DeviceInfo
                    iMDIwindow.Show()

                    Dim WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
                    WindowParameter.DeviceID = DeviceInfo.DeviceID
                    DataBaseIntern.LoadWindowParameter(WindowParameter, iMDIwindow)
                    iMDIwindow.WindowParameter = WindowParameter
                    iMDIwindow.WindowArrayId = i
                    MdiWindowLinks(i) = iMDIwindow
                    MdiDeleteWindowState(i) = iMDIwindow
                    AddHandler iMDIwindow.FlashenBeendet, AddressOf mnu_FindUsbDevice_Activate
                    Width = Width + 1
                    Width = Width - 1

                Else
                    ' focus window
                    ActiveWindow.Activate()
                End If
            End If


        Next
    End Sub

    ''' <summary>
    ''' Closing the form runs OnClosing, which saves the window size and language.
    ''' </summary>
    Private Sub mnu_Close_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_Close.Activate
        Close()
    End Sub

    ''' <summary>
    ''' Full rescan, also reached from the tray menu and from any child's FlashenBeendet event. It
    ''' closes every device window, empties the four parallel lists, restarts USB and reruns the
    ''' discovery steps from OnLoad.
    ''' </summary>
    Private Sub mnu_FindUsbDevice_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_FindUsbDevice.Activate
        Dim i As Integer
        ' Closing does not remove forms from MdiWindowLinks, so the loop runs over the full count.
        For i = 0 To MdiWindowLinks.Count - 1
            If MdiWindowLinks(i).GetType Is GetType(frm_aquaero_Rev4) Then
                CType(MdiWindowLinks(i), frm_aquaero_Rev4).Close()
            End If
            If MdiWindowLinks(i).GetType Is GetType(frm_multiswitch_Rev141) Then
                CType(MdiWindowLinks(i), frm_multiswitch_Rev141).Close()
            End If
            If MdiWindowLinks(i).GetType Is GetType(frm_tubemeter_Rev1) Then
                CType(MdiWindowLinks(i), frm_tubemeter_Rev1).Close()
            End If
            If MdiWindowLinks(i).GetType Is GetType(frm_turboplex_Rev1) Then
                CType(MdiWindowLinks(i), frm_turboplex_Rev1).Close()
            End If
        Next
        ' All four parallel lists are emptied together, so CreateDeviceWindows rebuilds them from
        ' index 0.
        MdiWindowLinks.Clear()
        MdiDeleteWindowState.Clear()
        MdiDeviceInformations.Clear()
        WindowBar.Items.Clear()

        HIDControl.USBShutdown()
        HIDControl.USBInit()
        ' Blocks the UI thread for 2000 ms after the USB restart before connection data is reset
        ' and the device list is read.
        System.Threading.Thread.Sleep(2000)
        ' Same order as in OnLoad: reset connection data, sync USB records, probe network records,
        ' then create the windows.
        DataBaseIntern.ResetDeviceConnectionData()
        Call ParseDeviceDatabase()
        CheckNetworkDevices()
        CreateDeviceWindows()
    End Sub

    ''' <summary>
    ''' Opens the add-network-device form as an MDI child. Me.Show comes first because this handler
    ''' is also reached from the tray menu while the main form may be hidden.
    ''' </summary>
    Private Sub mnu_FindNetworkDevice_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_FindNetworkDevice.Activate
        Dim myNetDevice As New frm_add_netdevice
        Me.Show()
        myNetDevice.MdiParent = Me
        myNetDevice.Show()
    End Sub

    ''' <summary>
    ''' Shown modally, so the main window waits until the dialog closes.
    ''' </summary>
    Private Sub mnu_AboutNorvoza_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_AboutNorvoza.Activate
        Dim myAbout As New frm_About
        myAbout.ShowDialog()
    End Sub

    ''' <summary>
    ''' Opens the help file whose path OnLoad built from the startup folder.
    ''' </summary>
    Private Sub mnu_HelpNorvoza_Activate(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_HelpNorvoza.Activate
        Help.ShowHelp(Me, HelpFile)
    End Sub

    'Replace Language specific Text on the form 
    Private Sub LanguageReplaceDynamicTexts(ByVal Lanuguage As String)
        ' The "&" prefix makes the first character of each translated caption the menu access key.
        ' The two tray entries below get no prefix.
        mnu_file.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_file", Lanuguage)
        mnu_Close.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_Close", Lanuguage)
        mnu_Language.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_Language", Lanuguage)
        mnu_Other.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_Other", Lanuguage)
        mnu_FindUsbDevice.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_FindUsbDevice", Lanuguage)
        mnu_FindNetworkDevice.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_FindNetworkDevice", Lanuguage)
        mnu_Help.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_Help", Lanuguage)
        mnu_HelpNorvoza.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_HelpNorvoza", Lanuguage)
        mnu_AboutNorvoza.Text = "&" & DataBase.NorvozaGetLanguageString("mnu_AboutNorvoza", Lanuguage)

        mnu_TrayClose.Text = DataBase.NorvozaGetLanguageString("mnu_TrayClose", Lanuguage)
        mnu_TrayShow.Text = DataBase.NorvozaGetLanguageString("mnu_TrayShow", Lanuguage)
    End Sub

    '-------------------------------------------------------------
    ' Sprachänderungen implementieren
    ' Dynamische Liste (alle Objekte)
    ' Nur Objekte mit der Eigenschaft Text anpassen
    '-------------------------------------------------------------

    ' Listet alle Objekte in der Collection List
    Private Sub FillObjectList(ByRef List As Collection, ByVal Ctrl As Control.ControlCollection)
        ' Collects every control depth-first, each parent before its children. The same Collection
        ' accumulates through the ByRef recursion.
        Dim c As Control
        For Each c In Ctrl
            List.Add(c)
            Me.FillObjectList(List, c.Controls)
        Next c
    End Sub

    ''' <summary>
    ''' Sets the text of every collected control whose type exactly matches one of four types, using
    ''' the control's Name as the lookup key. Subclasses fail the exact GetType comparison, and a
    ''' Button with an empty Name keeps its text.
    ''' </summary>
    Private Sub ReplaceSoftwareTexts(ByVal Language As String)
        Dim o As Control
        Dim ControlList As New Collection

        Me.FillObjectList(ControlList, Me.Controls)

        For Each o In ControlList
            If GetType(MivoTix.Label) Is o.GetType() Then
                CType(o, MivoTix.Label).Text = DataBase.AquaeroGetLanguageString(CType(o, MivoTix.Label).Name, Language)
            End If
            If GetType(GroupBox) Is o.GetType() Then
                CType(o, GroupBox).Text = DataBase.AquaeroGetLanguageString(CType(o, GroupBox).Name, Language)
            End If
            If GetType(Button) Is o.GetType() Then
                If CType(o, Button).Name.Length <> 0 Then
                    CType(o, Button).Text = DataBase.AquaeroGetLanguageString(CType(o, Button).Name, Language)
                End If
            End If
            If GetType(TD.SandDock.DockControl) Is o.GetType() Then
                CType(o, TD.SandDock.DockControl).Text = DataBase.AquaeroGetLanguageString(CType(o, TD.SandDock.DockControl).Name, Language)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Finishes startup once the message loop runs: it brings the form forward, starts tracking
    ''' resizes, and hides the form when it is minimized or started with "-min".
    ''' </summary>
    Private Sub StartTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles StartTimer.Tick
        ' Disabled first, so the startup code runs only once.
        StartTimer.Enabled = False
        Call Activate()
        Me.Focus()
        ' Attached only here, so parameters applied during OnLoad are not overwritten by the
        ' resize events they cause.
        AddHandler Me.Resize, AddressOf frm_Main_Resize
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        End If
        Dim StartArgs() As String
        ' The array's first element is the program path. Only an argument exactly equal to "-min"
        ' minimizes and hides the form.
        StartArgs = System.Environment.GetCommandLineArgs
        Dim MyParameter As String
        For Each MyParameter In StartArgs
            If MyParameter = "-min" Then
                WindowState = FormWindowState.Minimized
                Hide()
            End If
        Next
    End Sub
    '############################################################
    ' Window Resize Events...
    '############################################################
    Private Sub frm_Main_Resize(ByVal sender As Object, ByVal e As System.EventArgs)
        ' Minimizing sends the form to the tray by hiding it. Any other state records the current
        ' size, which OnClosing saves.
        If Me.WindowState = FormWindowState.Minimized Then
            Me.Hide()
        Else
            myWindowParameter.Size_X = Me.Size.Width
            myWindowParameter.Size_Y = Me.Size.Height
        End If
    End Sub
    '##############################################################
    ' Minimerungsroutinen
    ' Nach dem Laden das Fenster minimieren
    '##############################################################
    Private Sub TrayIcon_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrayIcon.DoubleClick
        ' Double-clicking the tray icon toggles between shown and normal, and minimized and
        ' hidden.
        If WindowState = FormWindowState.Minimized Then
            Me.Show()
            WindowState = FormWindowState.Normal
        Else
            WindowState = FormWindowState.Minimized
            Me.Hide()
        End If
    End Sub

    ''' <summary>
    ''' Restores the form from the tray whatever its current state.
    ''' </summary>
    Private Sub mnu_TrayShow_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TrayShow.Click
        Me.Show()
        WindowState = FormWindowState.Normal
    End Sub

    Private Sub mnu_TrayClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnu_TrayClose.Click
        Me.Close()
    End Sub

    Private Sub TrayIcon_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles TrayIcon.MouseMove
        ' The tooltip is rebuilt on every mouse move over the icon from the application's product
        ' version.
        TrayIcon.Text = "norvoza " & Application.ProductVersion
    End Sub

End Class
