Partial Public Class frm_add_netdevice
    Inherits System.Windows.Forms.Form

    'HINWEIS: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frm_add_netdevice))
        Me.dc_NetDevices = New TD.SandDock.DockControl
        Me.NetDev_GroupConfig = New System.Windows.Forms.GroupBox
        Me.NetDev_DeviceDelete = New System.Windows.Forms.Button
        Me.NetDev_SendPort = New MivoTix.TextBox
        Me.NetDev_SendPortLabel = New MivoTix.Label
        Me.NetDev_RecivePort = New MivoTix.TextBox
        Me.NetDev_RecivePortLabel = New MivoTix.Label
        Me.NetDev_NetAdress = New MivoTix.TextBox
        Me.NetDev_NetAdressLabel = New MivoTix.Label
        Me.NetDev_WritePassword = New MivoTix.TextBox
        Me.NetDev_WritePasswordLabel = New MivoTix.Label
        Me.NetDev_ReadPassword = New MivoTix.TextBox
        Me.NetDev_ReadPasswordLabel = New MivoTix.Label
        Me.NetDev_AcceptChanges = New System.Windows.Forms.Button
        Me.NetDev_DeviceList = New System.Windows.Forms.ListView
        Me.NetDeviceSerial = New System.Windows.Forms.ColumnHeader
        Me.NetDeviceName = New System.Windows.Forms.ColumnHeader
        Me.NetDeviceNetworkName = New System.Windows.Forms.ColumnHeader
        Me.NetDeviceConnection = New System.Windows.Forms.ColumnHeader
        Me.dc_ServerSearch = New TD.SandDock.DockControl
        Me.Serv_GroupFoundDevices = New System.Windows.Forms.GroupBox
        Me.Serv_DeviceHardware = New MivoTix.Label
        Me.Serv_DeviceHardwareLabel = New MivoTix.Label
        Me.Serv_DeviceOs = New MivoTix.Label
        Me.Serv_DeviceFirmware = New MivoTix.Label
        Me.Serv_DeviceOsLabel = New MivoTix.Label
        Me.Serv_DeviceFirmwareLabel = New MivoTix.Label
        Me.Serv_Ip = New MivoTix.Label
        Me.Serv_IpLabel = New MivoTix.Label
        Me.Serv_DeviceName = New MivoTix.Label
        Me.Serv_DeviceType = New MivoTix.Label
        Me.Serv_DeviceNameLabel = New MivoTix.Label
        Me.Serv_DeviceTypeLabel = New MivoTix.Label
        Me.Serv_RequestListBox = New System.Windows.Forms.ListBox
        Me.Serv_DeviceAdd = New System.Windows.Forms.Button
        Me.Serv_GroupServerSearch = New System.Windows.Forms.GroupBox
        Me.Serv_SubNetPoint3 = New MivoTix.Label
        Me.Serv_SubNetPoint2 = New MivoTix.Label
        Me.Serv_SubNetPoint1 = New MivoTix.Label
        Me.Serv_SubNet4 = New MivoTix.Label
        Me.Serv_SubNet3 = New MivoTix.TextBox
        Me.Serv_SubNet2 = New MivoTix.TextBox
        Me.Serv_SendPort = New MivoTix.TextBox
        Me.Serv_SendPortLabel = New MivoTix.Label
        Me.Serv_StartServerSearch = New System.Windows.Forms.Button
        Me.Serv_SubNet1 = New MivoTix.TextBox
        Me.Serv_MaxRespondTimeLabel = New MivoTix.Label
        Me.Serv_ActiveSearchThreadsLabel = New MivoTix.Label
        Me.Serv_RecivePortLabel = New MivoTix.Label
        Me.Serv_IpRangeLabel = New MivoTix.Label
        Me.Serv_MaxRespondTime = New MivoTix.TextBox
        Me.Serv_ActiveSearchThreads = New MivoTix.TextBox
        Me.Serv_RecivePort = New MivoTix.TextBox
        Me.Serv_FindServerProgressBar = New System.Windows.Forms.ProgressBar
        Me.Serv_ServerList = New System.Windows.Forms.ListView
        Me.ServerList_IP = New System.Windows.Forms.ColumnHeader
        Me.ServerList_Hostname = New System.Windows.Forms.ColumnHeader
        Me.dc_DeviceConfig = New TD.SandDock.DockControl
        Me.Dev_GroupNetworkConfig = New System.Windows.Forms.GroupBox
        Me.Dev_SendPort = New MivoTix.TextBox
        Me.Dev_SendPortLabel = New MivoTix.Label
        Me.Dev_RecivePort = New MivoTix.TextBox
        Me.Dev_RecivePortLabel = New MivoTix.Label
        Me.Dev_EnableWritePasswordLabel = New MivoTix.Label
        Me.Dev_EnableWritePassword = New MivoTix.BitButton
        Me.Dev_WritePassword = New MivoTix.TextBox
        Me.Dev_WritePasswordLabel = New MivoTix.Label
        Me.Dev_EnableReadPasswordLabel = New MivoTix.Label
        Me.Dev_EnableReadPassword = New MivoTix.BitButton
        Me.Dev_ReadPassword = New MivoTix.TextBox
        Me.Dev_ReadPasswordLabel = New MivoTix.Label
        Me.Dev_AllowNetworkWriteLabel = New MivoTix.Label
        Me.Dev_AllowNetworkWrite = New MivoTix.BitButton
        Me.Dev_NetworkAccessName = New MivoTix.TextBox
        Me.Dev_NetworkAccessNameLabel = New MivoTix.Label
        Me.Dev_AcceptChanges = New System.Windows.Forms.Button
        Me.Dev_NetworkEnableLabel = New MivoTix.Label
        Me.Dev_NetworkEnable = New MivoTix.BitButton
        Me.Dev_DeviceList = New System.Windows.Forms.ListView
        Me.DeviceSerial = New System.Windows.Forms.ColumnHeader
        Me.DeviceName = New System.Windows.Forms.ColumnHeader
        Me.NetworkName = New System.Windows.Forms.ColumnHeader
        Me.DeviceConnection = New System.Windows.Forms.ColumnHeader
        Me.dc_IpList = New TD.SandDock.DockControl
        Me.IpList_GroupAdressRange = New System.Windows.Forms.GroupBox
        Me.IpList_RangeEnd = New MivoTix.TextBox
        Me.IpList_RangeEndLabel = New MivoTix.Label
        Me.IpList_RangeBegin = New MivoTix.TextBox
        Me.IpList_RangeBeginLabel = New MivoTix.Label
        Me.IpListRangeLabel = New MivoTix.Label
        Me.IpList_GroupBlacklist = New System.Windows.Forms.GroupBox
        Me.IpList_BlacklistRemoveIp = New System.Windows.Forms.Button
        Me.IpList_BlacklistAddIp = New System.Windows.Forms.Button
        Me.IpList_Blacklist = New System.Windows.Forms.ListView
        Me.BlacklistBeginIp = New System.Windows.Forms.ColumnHeader
        Me.BlacklistEndIp = New System.Windows.Forms.ColumnHeader
        Me.IpList_GroupWhitelist = New System.Windows.Forms.GroupBox
        Me.IpList_WhitelistRemoveIp = New System.Windows.Forms.Button
        Me.IpList_WhitelistAddIp = New System.Windows.Forms.Button
        Me.IpList_Whitelist = New System.Windows.Forms.ListView
        Me.WhitelistBeginIp = New System.Windows.Forms.ColumnHeader
        Me.WhitelistEndIp = New System.Windows.Forms.ColumnHeader
        Me.DocumentContainer = New TD.SandDock.DocumentContainer
        Me.dc_NetDevices.SuspendLayout()
        Me.NetDev_GroupConfig.SuspendLayout()
        Me.dc_ServerSearch.SuspendLayout()
        Me.Serv_GroupFoundDevices.SuspendLayout()
        Me.Serv_GroupServerSearch.SuspendLayout()
        Me.dc_DeviceConfig.SuspendLayout()
        Me.Dev_GroupNetworkConfig.SuspendLayout()
        Me.dc_IpList.SuspendLayout()
        Me.IpList_GroupAdressRange.SuspendLayout()
        Me.IpList_GroupBlacklist.SuspendLayout()
        Me.IpList_GroupWhitelist.SuspendLayout()
        Me.DocumentContainer.SuspendLayout()
        Me.SuspendLayout()
        '
        'dc_NetDevices
        '
        Me.dc_NetDevices.Closable = False
        Me.dc_NetDevices.Controls.Add(Me.NetDev_GroupConfig)
        Me.dc_NetDevices.Guid = New System.Guid("7544f3b3-92db-496c-bbab-7047585de831")
        Me.dc_NetDevices.Location = New System.Drawing.Point(5, 33)
        Me.dc_NetDevices.Name = "dc_NetDevices"
        Me.dc_NetDevices.Size = New System.Drawing.Size(598, 491)
        Me.dc_NetDevices.TabIndex = 0
        Me.dc_NetDevices.Text = "Verbundene Geräte"
        '
        'NetDev_GroupConfig
        '
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_DeviceDelete)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_SendPort)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_SendPortLabel)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_RecivePort)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_RecivePortLabel)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_NetAdress)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_NetAdressLabel)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_WritePassword)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_WritePasswordLabel)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_ReadPassword)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_ReadPasswordLabel)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_AcceptChanges)
        Me.NetDev_GroupConfig.Controls.Add(Me.NetDev_DeviceList)
        Me.NetDev_GroupConfig.Location = New System.Drawing.Point(9, 8)
        Me.NetDev_GroupConfig.Name = "NetDev_GroupConfig"
        Me.NetDev_GroupConfig.Size = New System.Drawing.Size(560, 352)
        Me.NetDev_GroupConfig.TabIndex = 2024
        Me.NetDev_GroupConfig.TabStop = False
        Me.NetDev_GroupConfig.Text = "Netzwerkparameter"
        '
        'NetDev_DeviceDelete
        '
        Me.NetDev_DeviceDelete.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NetDev_DeviceDelete.Location = New System.Drawing.Point(16, 312)
        Me.NetDev_DeviceDelete.Name = "NetDev_DeviceDelete"
        Me.NetDev_DeviceDelete.Size = New System.Drawing.Size(200, 22)
        Me.NetDev_DeviceDelete.TabIndex = 2052
        Me.NetDev_DeviceDelete.Text = "Verbindung löschen"
        '
        'NetDev_SendPort
        '
        Me.NetDev_SendPort.BackColor = System.Drawing.SystemColors.Control
        Me.NetDev_SendPort.BackColor1 = System.Drawing.SystemColors.Control
        Me.NetDev_SendPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetDev_SendPort.Digits = 0
        Me.NetDev_SendPort.EditColor = System.Drawing.Color.Wheat
        Me.NetDev_SendPort.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.NetDev_SendPort.Location = New System.Drawing.Point(472, 168)
        Me.NetDev_SendPort.LockEnable = True
        Me.NetDev_SendPort.Max = 65000
        Me.NetDev_SendPort.MaxLength = 6
        Me.NetDev_SendPort.Min = 1
        Me.NetDev_SendPort.Name = "NetDev_SendPort"
        Me.NetDev_SendPort.Size = New System.Drawing.Size(80, 20)
        Me.NetDev_SendPort.SkaleFaktor = 1
        Me.NetDev_SendPort.SliderAlpha = 70
        Me.NetDev_SendPort.SliderColor = System.Drawing.SystemColors.Control
        Me.NetDev_SendPort.SliderEnable = False
        Me.NetDev_SendPort.TabIndex = 2051
        Me.NetDev_SendPort.Text = "9998"
        Me.NetDev_SendPort.Value = 9998
        Me.NetDev_SendPort.ValueInt = 9998
        '
        'NetDev_SendPortLabel
        '
        Me.NetDev_SendPortLabel.Location = New System.Drawing.Point(312, 168)
        Me.NetDev_SendPortLabel.Name = "NetDev_SendPortLabel"
        Me.NetDev_SendPortLabel.Size = New System.Drawing.Size(160, 20)
        Me.NetDev_SendPortLabel.TabIndex = 2050
        Me.NetDev_SendPortLabel.Text = "Sendeport des Servers"
        Me.NetDev_SendPortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NetDev_RecivePort
        '
        Me.NetDev_RecivePort.BackColor = System.Drawing.SystemColors.Control
        Me.NetDev_RecivePort.BackColor1 = System.Drawing.SystemColors.Control
        Me.NetDev_RecivePort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetDev_RecivePort.Digits = 0
        Me.NetDev_RecivePort.EditColor = System.Drawing.Color.Wheat
        Me.NetDev_RecivePort.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.NetDev_RecivePort.Location = New System.Drawing.Point(176, 168)
        Me.NetDev_RecivePort.LockEnable = True
        Me.NetDev_RecivePort.Max = 65000
        Me.NetDev_RecivePort.MaxLength = 6
        Me.NetDev_RecivePort.Min = 1
        Me.NetDev_RecivePort.Name = "NetDev_RecivePort"
        Me.NetDev_RecivePort.Size = New System.Drawing.Size(80, 20)
        Me.NetDev_RecivePort.SkaleFaktor = 1
        Me.NetDev_RecivePort.SliderAlpha = 70
        Me.NetDev_RecivePort.SliderColor = System.Drawing.SystemColors.Control
        Me.NetDev_RecivePort.SliderEnable = False
        Me.NetDev_RecivePort.TabIndex = 2049
        Me.NetDev_RecivePort.Text = "9999"
        Me.NetDev_RecivePort.Value = 9999
        Me.NetDev_RecivePort.ValueInt = 9999
        '
        'NetDev_RecivePortLabel
        '
        Me.NetDev_RecivePortLabel.Location = New System.Drawing.Point(16, 168)
        Me.NetDev_RecivePortLabel.Name = "NetDev_RecivePortLabel"
        Me.NetDev_RecivePortLabel.Size = New System.Drawing.Size(160, 20)
        Me.NetDev_RecivePortLabel.TabIndex = 2048
        Me.NetDev_RecivePortLabel.Text = "Empfangsport des Servers"
        Me.NetDev_RecivePortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NetDev_NetAdress
        '
        Me.NetDev_NetAdress.BackColor = System.Drawing.SystemColors.Control
        Me.NetDev_NetAdress.BackColor1 = System.Drawing.SystemColors.Control
        Me.NetDev_NetAdress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetDev_NetAdress.Digits = 0
        Me.NetDev_NetAdress.EditColor = System.Drawing.Color.Wheat
        Me.NetDev_NetAdress.InputType = MivoTix.NumEditType.String
        Me.NetDev_NetAdress.Location = New System.Drawing.Point(176, 192)
        Me.NetDev_NetAdress.LockEnable = True
        Me.NetDev_NetAdress.Max = 1000
        Me.NetDev_NetAdress.MaxLength = 255
        Me.NetDev_NetAdress.Min = 0
        Me.NetDev_NetAdress.Name = "NetDev_NetAdress"
        Me.NetDev_NetAdress.Size = New System.Drawing.Size(376, 20)
        Me.NetDev_NetAdress.SkaleFaktor = 1
        Me.NetDev_NetAdress.SliderAlpha = 70
        Me.NetDev_NetAdress.SliderColor = System.Drawing.SystemColors.Control
        Me.NetDev_NetAdress.SliderEnable = False
        Me.NetDev_NetAdress.TabIndex = 2047
        Me.NetDev_NetAdress.Text = ""
        Me.NetDev_NetAdress.Value = 100
        Me.NetDev_NetAdress.ValueInt = 100
        '
        'NetDev_NetAdressLabel
        '
        Me.NetDev_NetAdressLabel.Location = New System.Drawing.Point(16, 192)
        Me.NetDev_NetAdressLabel.Name = "NetDev_NetAdressLabel"
        Me.NetDev_NetAdressLabel.Size = New System.Drawing.Size(160, 20)
        Me.NetDev_NetAdressLabel.TabIndex = 2046
        Me.NetDev_NetAdressLabel.Text = "IP Adresse / Rechnername"
        Me.NetDev_NetAdressLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NetDev_WritePassword
        '
        Me.NetDev_WritePassword.BackColor = System.Drawing.SystemColors.Control
        Me.NetDev_WritePassword.BackColor1 = System.Drawing.SystemColors.Control
        Me.NetDev_WritePassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetDev_WritePassword.Digits = 0
        Me.NetDev_WritePassword.EditColor = System.Drawing.Color.Wheat
        Me.NetDev_WritePassword.InputType = MivoTix.NumEditType.String
        Me.NetDev_WritePassword.Location = New System.Drawing.Point(176, 256)
        Me.NetDev_WritePassword.LockEnable = True
        Me.NetDev_WritePassword.Max = 1000
        Me.NetDev_WritePassword.MaxLength = 255
        Me.NetDev_WritePassword.Min = 0
        Me.NetDev_WritePassword.Name = "NetDev_WritePassword"
        Me.NetDev_WritePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.NetDev_WritePassword.Size = New System.Drawing.Size(376, 20)
        Me.NetDev_WritePassword.SkaleFaktor = 1
        Me.NetDev_WritePassword.SliderAlpha = 70
        Me.NetDev_WritePassword.SliderColor = System.Drawing.SystemColors.Control
        Me.NetDev_WritePassword.SliderEnable = False
        Me.NetDev_WritePassword.TabIndex = 2039
        Me.NetDev_WritePassword.Text = ""
        Me.NetDev_WritePassword.Value = 100
        Me.NetDev_WritePassword.ValueInt = 100
        '
        'NetDev_WritePasswordLabel
        '
        Me.NetDev_WritePasswordLabel.Location = New System.Drawing.Point(16, 256)
        Me.NetDev_WritePasswordLabel.Name = "NetDev_WritePasswordLabel"
        Me.NetDev_WritePasswordLabel.Size = New System.Drawing.Size(160, 20)
        Me.NetDev_WritePasswordLabel.TabIndex = 2038
        Me.NetDev_WritePasswordLabel.Text = "Netzwerkpasswort Schreiben"
        Me.NetDev_WritePasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NetDev_ReadPassword
        '
        Me.NetDev_ReadPassword.BackColor = System.Drawing.SystemColors.Control
        Me.NetDev_ReadPassword.BackColor1 = System.Drawing.SystemColors.Control
        Me.NetDev_ReadPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NetDev_ReadPassword.Digits = 0
        Me.NetDev_ReadPassword.EditColor = System.Drawing.Color.Wheat
        Me.NetDev_ReadPassword.InputType = MivoTix.NumEditType.String
        Me.NetDev_ReadPassword.Location = New System.Drawing.Point(176, 232)
        Me.NetDev_ReadPassword.LockEnable = True
        Me.NetDev_ReadPassword.Max = 1000
        Me.NetDev_ReadPassword.MaxLength = 255
        Me.NetDev_ReadPassword.Min = 0
        Me.NetDev_ReadPassword.Name = "NetDev_ReadPassword"
        Me.NetDev_ReadPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.NetDev_ReadPassword.Size = New System.Drawing.Size(376, 20)
        Me.NetDev_ReadPassword.SkaleFaktor = 1
        Me.NetDev_ReadPassword.SliderAlpha = 70
        Me.NetDev_ReadPassword.SliderColor = System.Drawing.SystemColors.Control
        Me.NetDev_ReadPassword.SliderEnable = False
        Me.NetDev_ReadPassword.TabIndex = 2035
        Me.NetDev_ReadPassword.Text = ""
        Me.NetDev_ReadPassword.Value = 100
        Me.NetDev_ReadPassword.ValueInt = 100
        '
        'NetDev_ReadPasswordLabel
        '
        Me.NetDev_ReadPasswordLabel.Location = New System.Drawing.Point(16, 232)
        Me.NetDev_ReadPasswordLabel.Name = "NetDev_ReadPasswordLabel"
        Me.NetDev_ReadPasswordLabel.Size = New System.Drawing.Size(160, 20)
        Me.NetDev_ReadPasswordLabel.TabIndex = 2034
        Me.NetDev_ReadPasswordLabel.Text = "Netzwerkpasswort lesen"
        Me.NetDev_ReadPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NetDev_AcceptChanges
        '
        Me.NetDev_AcceptChanges.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NetDev_AcceptChanges.Location = New System.Drawing.Point(344, 312)
        Me.NetDev_AcceptChanges.Name = "NetDev_AcceptChanges"
        Me.NetDev_AcceptChanges.Size = New System.Drawing.Size(208, 22)
        Me.NetDev_AcceptChanges.TabIndex = 2029
        Me.NetDev_AcceptChanges.Text = "Änderungen übernehmen"
        '
        'NetDev_DeviceList
        '
        Me.NetDev_DeviceList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.NetDev_DeviceList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.NetDeviceSerial, Me.NetDeviceName, Me.NetDeviceNetworkName, Me.NetDeviceConnection})
        Me.NetDev_DeviceList.FullRowSelect = True
        Me.NetDev_DeviceList.GridLines = True
        Me.NetDev_DeviceList.HideSelection = False
        Me.NetDev_DeviceList.LabelWrap = False
        Me.NetDev_DeviceList.Location = New System.Drawing.Point(8, 24)
        Me.NetDev_DeviceList.MultiSelect = False
        Me.NetDev_DeviceList.Name = "NetDev_DeviceList"
        Me.NetDev_DeviceList.Size = New System.Drawing.Size(544, 96)
        Me.NetDev_DeviceList.TabIndex = 2023
        Me.NetDev_DeviceList.View = System.Windows.Forms.View.Details
        '
        'NetDeviceSerial
        '
        Me.NetDeviceSerial.Text = "Seriennummer"
        Me.NetDeviceSerial.Width = 111
        '
        'NetDeviceName
        '
        Me.NetDeviceName.Text = "Gerätename"
        Me.NetDeviceName.Width = 158
        '
        'NetDeviceNetworkName
        '
        Me.NetDeviceNetworkName.Text = "Freigabename"
        Me.NetDeviceNetworkName.Width = 199
        '
        'NetDeviceConnection
        '
        Me.NetDeviceConnection.Text = "Verbunden"
        Me.NetDeviceConnection.Width = 72
        '
        'dc_ServerSearch
        '
        Me.dc_ServerSearch.Closable = False
        Me.dc_ServerSearch.Controls.Add(Me.Serv_GroupFoundDevices)
        Me.dc_ServerSearch.Controls.Add(Me.Serv_GroupServerSearch)
        Me.dc_ServerSearch.Guid = New System.Guid("7b1c2e44-9f7c-4ca7-8fd5-c079297de5e5")
        Me.dc_ServerSearch.Location = New System.Drawing.Point(5, 33)
        Me.dc_ServerSearch.Name = "dc_ServerSearch"
        Me.dc_ServerSearch.Size = New System.Drawing.Size(598, 491)
        Me.dc_ServerSearch.TabIndex = 1
        Me.dc_ServerSearch.Text = "Server Suche"
        '
        'Serv_GroupFoundDevices
        '
        Me.Serv_GroupFoundDevices.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceHardware)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceHardwareLabel)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceOs)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceFirmware)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceOsLabel)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceFirmwareLabel)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_Ip)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_IpLabel)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceName)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceType)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceNameLabel)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceTypeLabel)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_RequestListBox)
        Me.Serv_GroupFoundDevices.Controls.Add(Me.Serv_DeviceAdd)
        Me.Serv_GroupFoundDevices.Location = New System.Drawing.Point(8, 328)
        Me.Serv_GroupFoundDevices.Name = "Serv_GroupFoundDevices"
        Me.Serv_GroupFoundDevices.Size = New System.Drawing.Size(580, 152)
        Me.Serv_GroupFoundDevices.TabIndex = 17
        Me.Serv_GroupFoundDevices.TabStop = False
        Me.Serv_GroupFoundDevices.Text = "Gefundene Geräte"
        '
        'Serv_DeviceHardware
        '
        Me.Serv_DeviceHardware.Location = New System.Drawing.Point(472, 72)
        Me.Serv_DeviceHardware.Name = "Serv_DeviceHardware"
        Me.Serv_DeviceHardware.Size = New System.Drawing.Size(80, 20)
        Me.Serv_DeviceHardware.TabIndex = 2045
        Me.Serv_DeviceHardware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceHardwareLabel
        '
        Me.Serv_DeviceHardwareLabel.Location = New System.Drawing.Point(336, 72)
        Me.Serv_DeviceHardwareLabel.Name = "Serv_DeviceHardwareLabel"
        Me.Serv_DeviceHardwareLabel.Size = New System.Drawing.Size(136, 20)
        Me.Serv_DeviceHardwareLabel.TabIndex = 2044
        Me.Serv_DeviceHardwareLabel.Text = "Hardware Version"
        Me.Serv_DeviceHardwareLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceOs
        '
        Me.Serv_DeviceOs.Location = New System.Drawing.Point(472, 48)
        Me.Serv_DeviceOs.Name = "Serv_DeviceOs"
        Me.Serv_DeviceOs.Size = New System.Drawing.Size(80, 20)
        Me.Serv_DeviceOs.TabIndex = 2043
        Me.Serv_DeviceOs.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceFirmware
        '
        Me.Serv_DeviceFirmware.Location = New System.Drawing.Point(472, 24)
        Me.Serv_DeviceFirmware.Name = "Serv_DeviceFirmware"
        Me.Serv_DeviceFirmware.Size = New System.Drawing.Size(80, 20)
        Me.Serv_DeviceFirmware.TabIndex = 2042
        Me.Serv_DeviceFirmware.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceOsLabel
        '
        Me.Serv_DeviceOsLabel.Location = New System.Drawing.Point(336, 48)
        Me.Serv_DeviceOsLabel.Name = "Serv_DeviceOsLabel"
        Me.Serv_DeviceOsLabel.Size = New System.Drawing.Size(136, 20)
        Me.Serv_DeviceOsLabel.TabIndex = 2041
        Me.Serv_DeviceOsLabel.Text = "OS Version"
        Me.Serv_DeviceOsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceFirmwareLabel
        '
        Me.Serv_DeviceFirmwareLabel.Location = New System.Drawing.Point(336, 24)
        Me.Serv_DeviceFirmwareLabel.Name = "Serv_DeviceFirmwareLabel"
        Me.Serv_DeviceFirmwareLabel.Size = New System.Drawing.Size(136, 20)
        Me.Serv_DeviceFirmwareLabel.TabIndex = 2040
        Me.Serv_DeviceFirmwareLabel.Text = "Firmware"
        Me.Serv_DeviceFirmwareLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_Ip
        '
        Me.Serv_Ip.Location = New System.Drawing.Point(144, 72)
        Me.Serv_Ip.Name = "Serv_Ip"
        Me.Serv_Ip.Size = New System.Drawing.Size(176, 20)
        Me.Serv_Ip.TabIndex = 2039
        Me.Serv_Ip.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_IpLabel
        '
        Me.Serv_IpLabel.Location = New System.Drawing.Point(8, 72)
        Me.Serv_IpLabel.Name = "Serv_IpLabel"
        Me.Serv_IpLabel.Size = New System.Drawing.Size(136, 20)
        Me.Serv_IpLabel.TabIndex = 2038
        Me.Serv_IpLabel.Text = "IP/Rechnername"
        Me.Serv_IpLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceName
        '
        Me.Serv_DeviceName.Location = New System.Drawing.Point(144, 48)
        Me.Serv_DeviceName.Name = "Serv_DeviceName"
        Me.Serv_DeviceName.Size = New System.Drawing.Size(176, 20)
        Me.Serv_DeviceName.TabIndex = 2036
        Me.Serv_DeviceName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceType
        '
        Me.Serv_DeviceType.Location = New System.Drawing.Point(144, 24)
        Me.Serv_DeviceType.Name = "Serv_DeviceType"
        Me.Serv_DeviceType.Size = New System.Drawing.Size(176, 20)
        Me.Serv_DeviceType.TabIndex = 2035
        Me.Serv_DeviceType.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceNameLabel
        '
        Me.Serv_DeviceNameLabel.Location = New System.Drawing.Point(8, 48)
        Me.Serv_DeviceNameLabel.Name = "Serv_DeviceNameLabel"
        Me.Serv_DeviceNameLabel.Size = New System.Drawing.Size(136, 20)
        Me.Serv_DeviceNameLabel.TabIndex = 2033
        Me.Serv_DeviceNameLabel.Text = "Gerätename"
        Me.Serv_DeviceNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_DeviceTypeLabel
        '
        Me.Serv_DeviceTypeLabel.Location = New System.Drawing.Point(8, 24)
        Me.Serv_DeviceTypeLabel.Name = "Serv_DeviceTypeLabel"
        Me.Serv_DeviceTypeLabel.Size = New System.Drawing.Size(136, 20)
        Me.Serv_DeviceTypeLabel.TabIndex = 2032
        Me.Serv_DeviceTypeLabel.Text = "Gerätetyp"
        Me.Serv_DeviceTypeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_RequestListBox
        '
        Me.Serv_RequestListBox.Location = New System.Drawing.Point(8, 104)
        Me.Serv_RequestListBox.Name = "Serv_RequestListBox"
        Me.Serv_RequestListBox.Size = New System.Drawing.Size(344, 43)
        Me.Serv_RequestListBox.TabIndex = 2031
        '
        'Serv_DeviceAdd
        '
        Me.Serv_DeviceAdd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Serv_DeviceAdd.Location = New System.Drawing.Point(360, 104)
        Me.Serv_DeviceAdd.Name = "Serv_DeviceAdd"
        Me.Serv_DeviceAdd.Size = New System.Drawing.Size(192, 22)
        Me.Serv_DeviceAdd.TabIndex = 2030
        Me.Serv_DeviceAdd.Text = "Gerät hinzufügen"
        '
        'Serv_GroupServerSearch
        '
        Me.Serv_GroupServerSearch.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNetPoint3)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNetPoint2)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNetPoint1)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNet4)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNet3)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNet2)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SendPort)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SendPortLabel)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_StartServerSearch)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_SubNet1)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_MaxRespondTimeLabel)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_ActiveSearchThreadsLabel)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_RecivePortLabel)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_IpRangeLabel)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_MaxRespondTime)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_ActiveSearchThreads)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_RecivePort)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_FindServerProgressBar)
        Me.Serv_GroupServerSearch.Controls.Add(Me.Serv_ServerList)
        Me.Serv_GroupServerSearch.Location = New System.Drawing.Point(8, 16)
        Me.Serv_GroupServerSearch.Name = "Serv_GroupServerSearch"
        Me.Serv_GroupServerSearch.Size = New System.Drawing.Size(580, 279)
        Me.Serv_GroupServerSearch.TabIndex = 16
        Me.Serv_GroupServerSearch.TabStop = False
        Me.Serv_GroupServerSearch.Text = "Serversuche"
        '
        'Serv_SubNetPoint3
        '
        Me.Serv_SubNetPoint3.Location = New System.Drawing.Point(480, 24)
        Me.Serv_SubNetPoint3.Name = "Serv_SubNetPoint3"
        Me.Serv_SubNetPoint3.Size = New System.Drawing.Size(16, 20)
        Me.Serv_SubNetPoint3.TabIndex = 2041
        Me.Serv_SubNetPoint3.Text = "."
        Me.Serv_SubNetPoint3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Serv_SubNetPoint2
        '
        Me.Serv_SubNetPoint2.Location = New System.Drawing.Point(424, 24)
        Me.Serv_SubNetPoint2.Name = "Serv_SubNetPoint2"
        Me.Serv_SubNetPoint2.Size = New System.Drawing.Size(16, 20)
        Me.Serv_SubNetPoint2.TabIndex = 2040
        Me.Serv_SubNetPoint2.Text = "."
        Me.Serv_SubNetPoint2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Serv_SubNetPoint1
        '
        Me.Serv_SubNetPoint1.Location = New System.Drawing.Point(368, 24)
        Me.Serv_SubNetPoint1.Name = "Serv_SubNetPoint1"
        Me.Serv_SubNetPoint1.Size = New System.Drawing.Size(16, 20)
        Me.Serv_SubNetPoint1.TabIndex = 2039
        Me.Serv_SubNetPoint1.Text = "."
        Me.Serv_SubNetPoint1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Serv_SubNet4
        '
        Me.Serv_SubNet4.Location = New System.Drawing.Point(496, 24)
        Me.Serv_SubNet4.Name = "Serv_SubNet4"
        Me.Serv_SubNet4.Size = New System.Drawing.Size(56, 20)
        Me.Serv_SubNet4.TabIndex = 2038
        Me.Serv_SubNet4.Text = "0-255"
        Me.Serv_SubNet4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_SubNet3
        '
        Me.Serv_SubNet3.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_SubNet3.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_SubNet3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_SubNet3.Digits = 0
        Me.Serv_SubNet3.EditColor = System.Drawing.Color.Wheat
        Me.Serv_SubNet3.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_SubNet3.Location = New System.Drawing.Point(440, 24)
        Me.Serv_SubNet3.LockEnable = True
        Me.Serv_SubNet3.Max = 255
        Me.Serv_SubNet3.MaxLength = 3
        Me.Serv_SubNet3.Min = 0
        Me.Serv_SubNet3.Name = "Serv_SubNet3"
        Me.Serv_SubNet3.Size = New System.Drawing.Size(36, 20)
        Me.Serv_SubNet3.SkaleFaktor = 1
        Me.Serv_SubNet3.SliderAlpha = 70
        Me.Serv_SubNet3.SliderColor = System.Drawing.SystemColors.Control
        Me.Serv_SubNet3.SliderEnable = False
        Me.Serv_SubNet3.TabIndex = 2037
        Me.Serv_SubNet3.Text = "0"
        Me.Serv_SubNet3.Value = 0
        Me.Serv_SubNet3.ValueInt = 0
        '
        'Serv_SubNet2
        '
        Me.Serv_SubNet2.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_SubNet2.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_SubNet2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_SubNet2.Digits = 0
        Me.Serv_SubNet2.EditColor = System.Drawing.Color.Wheat
        Me.Serv_SubNet2.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_SubNet2.Location = New System.Drawing.Point(384, 24)
        Me.Serv_SubNet2.LockEnable = True
        Me.Serv_SubNet2.Max = 255
        Me.Serv_SubNet2.MaxLength = 3
        Me.Serv_SubNet2.Min = 0
        Me.Serv_SubNet2.Name = "Serv_SubNet2"
        Me.Serv_SubNet2.Size = New System.Drawing.Size(36, 20)
        Me.Serv_SubNet2.SkaleFaktor = 1
        Me.Serv_SubNet2.SliderAlpha = 70
        Me.Serv_SubNet2.SliderColor = System.Drawing.SystemColors.Control
        Me.Serv_SubNet2.SliderEnable = False
        Me.Serv_SubNet2.TabIndex = 2036
        Me.Serv_SubNet2.Text = "0"
        Me.Serv_SubNet2.Value = 0
        Me.Serv_SubNet2.ValueInt = 0
        '
        'Serv_SendPort
        '
        Me.Serv_SendPort.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_SendPort.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_SendPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_SendPort.Digits = 0
        Me.Serv_SendPort.EditColor = System.Drawing.Color.Wheat
        Me.Serv_SendPort.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_SendPort.Location = New System.Drawing.Point(456, 72)
        Me.Serv_SendPort.LockEnable = True
        Me.Serv_SendPort.Max = 65000
        Me.Serv_SendPort.MaxLength = 6
        Me.Serv_SendPort.Min = 1
        Me.Serv_SendPort.Name = "Serv_SendPort"
        Me.Serv_SendPort.Size = New System.Drawing.Size(96, 20)
        Me.Serv_SendPort.SkaleFaktor = 1
        Me.Serv_SendPort.SliderAlpha = 60
        Me.Serv_SendPort.SliderColor = System.Drawing.Color.Gray
        Me.Serv_SendPort.SliderEnable = True
        Me.Serv_SendPort.TabIndex = 2035
        Me.Serv_SendPort.Text = "9998"
        Me.Serv_SendPort.Value = 9998
        Me.Serv_SendPort.ValueInt = 9998
        '
        'Serv_SendPortLabel
        '
        Me.Serv_SendPortLabel.Location = New System.Drawing.Point(8, 72)
        Me.Serv_SendPortLabel.Name = "Serv_SendPortLabel"
        Me.Serv_SendPortLabel.Size = New System.Drawing.Size(432, 20)
        Me.Serv_SendPortLabel.TabIndex = 2034
        Me.Serv_SendPortLabel.Text = "Antwortport des Servers"
        Me.Serv_SendPortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_StartServerSearch
        '
        Me.Serv_StartServerSearch.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Serv_StartServerSearch.Location = New System.Drawing.Point(8, 152)
        Me.Serv_StartServerSearch.Name = "Serv_StartServerSearch"
        Me.Serv_StartServerSearch.Size = New System.Drawing.Size(144, 22)
        Me.Serv_StartServerSearch.TabIndex = 2033
        Me.Serv_StartServerSearch.Text = "Suche starten"
        '
        'Serv_SubNet1
        '
        Me.Serv_SubNet1.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_SubNet1.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_SubNet1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_SubNet1.Digits = 0
        Me.Serv_SubNet1.EditColor = System.Drawing.Color.Wheat
        Me.Serv_SubNet1.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_SubNet1.Location = New System.Drawing.Point(328, 24)
        Me.Serv_SubNet1.LockEnable = True
        Me.Serv_SubNet1.Max = 255
        Me.Serv_SubNet1.MaxLength = 3
        Me.Serv_SubNet1.Min = 0
        Me.Serv_SubNet1.Name = "Serv_SubNet1"
        Me.Serv_SubNet1.Size = New System.Drawing.Size(36, 20)
        Me.Serv_SubNet1.SkaleFaktor = 1
        Me.Serv_SubNet1.SliderAlpha = 70
        Me.Serv_SubNet1.SliderColor = System.Drawing.SystemColors.Control
        Me.Serv_SubNet1.SliderEnable = False
        Me.Serv_SubNet1.TabIndex = 2032
        Me.Serv_SubNet1.Text = "0"
        Me.Serv_SubNet1.Value = 0
        Me.Serv_SubNet1.ValueInt = 0
        '
        'Serv_MaxRespondTimeLabel
        '
        Me.Serv_MaxRespondTimeLabel.Location = New System.Drawing.Point(8, 120)
        Me.Serv_MaxRespondTimeLabel.Name = "Serv_MaxRespondTimeLabel"
        Me.Serv_MaxRespondTimeLabel.Size = New System.Drawing.Size(432, 20)
        Me.Serv_MaxRespondTimeLabel.TabIndex = 1007
        Me.Serv_MaxRespondTimeLabel.Text = "Antwortzeit max. in ms"
        Me.Serv_MaxRespondTimeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_ActiveSearchThreadsLabel
        '
        Me.Serv_ActiveSearchThreadsLabel.Location = New System.Drawing.Point(8, 96)
        Me.Serv_ActiveSearchThreadsLabel.Name = "Serv_ActiveSearchThreadsLabel"
        Me.Serv_ActiveSearchThreadsLabel.Size = New System.Drawing.Size(432, 20)
        Me.Serv_ActiveSearchThreadsLabel.TabIndex = 1006
        Me.Serv_ActiveSearchThreadsLabel.Text = "Aktive Threads"
        Me.Serv_ActiveSearchThreadsLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_RecivePortLabel
        '
        Me.Serv_RecivePortLabel.Location = New System.Drawing.Point(8, 48)
        Me.Serv_RecivePortLabel.Name = "Serv_RecivePortLabel"
        Me.Serv_RecivePortLabel.Size = New System.Drawing.Size(432, 20)
        Me.Serv_RecivePortLabel.TabIndex = 1005
        Me.Serv_RecivePortLabel.Text = "Empfangsport des Servers"
        Me.Serv_RecivePortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_IpRangeLabel
        '
        Me.Serv_IpRangeLabel.Location = New System.Drawing.Point(8, 24)
        Me.Serv_IpRangeLabel.Name = "Serv_IpRangeLabel"
        Me.Serv_IpRangeLabel.Size = New System.Drawing.Size(144, 20)
        Me.Serv_IpRangeLabel.TabIndex = 1004
        Me.Serv_IpRangeLabel.Text = "IP-Bereich"
        Me.Serv_IpRangeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Serv_MaxRespondTime
        '
        Me.Serv_MaxRespondTime.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_MaxRespondTime.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_MaxRespondTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_MaxRespondTime.Digits = 0
        Me.Serv_MaxRespondTime.EditColor = System.Drawing.Color.Wheat
        Me.Serv_MaxRespondTime.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_MaxRespondTime.Location = New System.Drawing.Point(456, 120)
        Me.Serv_MaxRespondTime.LockEnable = True
        Me.Serv_MaxRespondTime.Max = 10000
        Me.Serv_MaxRespondTime.MaxLength = 5
        Me.Serv_MaxRespondTime.Min = 500
        Me.Serv_MaxRespondTime.Name = "Serv_MaxRespondTime"
        Me.Serv_MaxRespondTime.Size = New System.Drawing.Size(96, 20)
        Me.Serv_MaxRespondTime.SkaleFaktor = 1
        Me.Serv_MaxRespondTime.SliderAlpha = 60
        Me.Serv_MaxRespondTime.SliderColor = System.Drawing.Color.Gray
        Me.Serv_MaxRespondTime.SliderEnable = True
        Me.Serv_MaxRespondTime.TabIndex = 1003
        Me.Serv_MaxRespondTime.Text = "3000"
        Me.Serv_MaxRespondTime.Value = 3000
        Me.Serv_MaxRespondTime.ValueInt = 3000
        '
        'Serv_ActiveSearchThreads
        '
        Me.Serv_ActiveSearchThreads.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_ActiveSearchThreads.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_ActiveSearchThreads.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_ActiveSearchThreads.Digits = 0
        Me.Serv_ActiveSearchThreads.EditColor = System.Drawing.Color.Wheat
        Me.Serv_ActiveSearchThreads.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_ActiveSearchThreads.Location = New System.Drawing.Point(456, 96)
        Me.Serv_ActiveSearchThreads.LockEnable = True
        Me.Serv_ActiveSearchThreads.Max = 40
        Me.Serv_ActiveSearchThreads.MaxLength = 2
        Me.Serv_ActiveSearchThreads.Min = 1
        Me.Serv_ActiveSearchThreads.Name = "Serv_ActiveSearchThreads"
        Me.Serv_ActiveSearchThreads.Size = New System.Drawing.Size(96, 20)
        Me.Serv_ActiveSearchThreads.SkaleFaktor = 1
        Me.Serv_ActiveSearchThreads.SliderAlpha = 60
        Me.Serv_ActiveSearchThreads.SliderColor = System.Drawing.Color.Gray
        Me.Serv_ActiveSearchThreads.SliderEnable = True
        Me.Serv_ActiveSearchThreads.TabIndex = 1002
        Me.Serv_ActiveSearchThreads.Text = "30"
        Me.Serv_ActiveSearchThreads.Value = 30
        Me.Serv_ActiveSearchThreads.ValueInt = 30
        '
        'Serv_RecivePort
        '
        Me.Serv_RecivePort.BackColor = System.Drawing.SystemColors.Control
        Me.Serv_RecivePort.BackColor1 = System.Drawing.SystemColors.Control
        Me.Serv_RecivePort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_RecivePort.Digits = 0
        Me.Serv_RecivePort.EditColor = System.Drawing.Color.Wheat
        Me.Serv_RecivePort.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Serv_RecivePort.Location = New System.Drawing.Point(456, 48)
        Me.Serv_RecivePort.LockEnable = True
        Me.Serv_RecivePort.Max = 65000
        Me.Serv_RecivePort.MaxLength = 6
        Me.Serv_RecivePort.Min = 1
        Me.Serv_RecivePort.Name = "Serv_RecivePort"
        Me.Serv_RecivePort.Size = New System.Drawing.Size(96, 20)
        Me.Serv_RecivePort.SkaleFaktor = 1
        Me.Serv_RecivePort.SliderAlpha = 60
        Me.Serv_RecivePort.SliderColor = System.Drawing.Color.Gray
        Me.Serv_RecivePort.SliderEnable = True
        Me.Serv_RecivePort.TabIndex = 1001
        Me.Serv_RecivePort.Text = "9999"
        Me.Serv_RecivePort.Value = 9999
        Me.Serv_RecivePort.ValueInt = 9999
        '
        'Serv_FindServerProgressBar
        '
        Me.Serv_FindServerProgressBar.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serv_FindServerProgressBar.Location = New System.Drawing.Point(160, 152)
        Me.Serv_FindServerProgressBar.Maximum = 254
        Me.Serv_FindServerProgressBar.Name = "Serv_FindServerProgressBar"
        Me.Serv_FindServerProgressBar.Size = New System.Drawing.Size(412, 22)
        Me.Serv_FindServerProgressBar.Step = 1
        Me.Serv_FindServerProgressBar.TabIndex = 1
        '
        'Serv_ServerList
        '
        Me.Serv_ServerList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Serv_ServerList.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Serv_ServerList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ServerList_IP, Me.ServerList_Hostname})
        Me.Serv_ServerList.FullRowSelect = True
        Me.Serv_ServerList.GridLines = True
        Me.Serv_ServerList.Location = New System.Drawing.Point(8, 184)
        Me.Serv_ServerList.MultiSelect = False
        Me.Serv_ServerList.Name = "Serv_ServerList"
        Me.Serv_ServerList.Size = New System.Drawing.Size(564, 87)
        Me.Serv_ServerList.TabIndex = 15
        Me.Serv_ServerList.View = System.Windows.Forms.View.Details
        '
        'ServerList_IP
        '
        Me.ServerList_IP.Text = "IP"
        Me.ServerList_IP.Width = 142
        '
        'ServerList_Hostname
        '
        Me.ServerList_Hostname.Text = "Hostname"
        Me.ServerList_Hostname.Width = 301
        '
        'dc_DeviceConfig
        '
        Me.dc_DeviceConfig.Closable = False
        Me.dc_DeviceConfig.Controls.Add(Me.Dev_GroupNetworkConfig)
        Me.dc_DeviceConfig.Guid = New System.Guid("8ed052d6-ce4b-425f-b729-f76185d85afc")
        Me.dc_DeviceConfig.Location = New System.Drawing.Point(5, 33)
        Me.dc_DeviceConfig.Name = "dc_DeviceConfig"
        Me.dc_DeviceConfig.Size = New System.Drawing.Size(574, 491)
        Me.dc_DeviceConfig.TabIndex = 3
        Me.dc_DeviceConfig.Text = "Server Gerätekonfiguration"
        '
        'Dev_GroupNetworkConfig
        '
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_SendPort)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_SendPortLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_RecivePort)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_RecivePortLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_EnableWritePasswordLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_EnableWritePassword)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_WritePassword)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_WritePasswordLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_EnableReadPasswordLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_EnableReadPassword)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_ReadPassword)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_ReadPasswordLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_AllowNetworkWriteLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_AllowNetworkWrite)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_NetworkAccessName)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_NetworkAccessNameLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_AcceptChanges)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_NetworkEnableLabel)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_NetworkEnable)
        Me.Dev_GroupNetworkConfig.Controls.Add(Me.Dev_DeviceList)
        Me.Dev_GroupNetworkConfig.Location = New System.Drawing.Point(8, 16)
        Me.Dev_GroupNetworkConfig.Name = "Dev_GroupNetworkConfig"
        Me.Dev_GroupNetworkConfig.Size = New System.Drawing.Size(560, 408)
        Me.Dev_GroupNetworkConfig.TabIndex = 2023
        Me.Dev_GroupNetworkConfig.TabStop = False
        Me.Dev_GroupNetworkConfig.Text = "Netzwerkparameter"
        '
        'Dev_SendPort
        '
        Me.Dev_SendPort.BackColor = System.Drawing.SystemColors.Control
        Me.Dev_SendPort.BackColor1 = System.Drawing.SystemColors.Control
        Me.Dev_SendPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dev_SendPort.Digits = 0
        Me.Dev_SendPort.EditColor = System.Drawing.Color.Wheat
        Me.Dev_SendPort.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Dev_SendPort.Location = New System.Drawing.Point(176, 208)
        Me.Dev_SendPort.LockEnable = True
        Me.Dev_SendPort.Max = 65000
        Me.Dev_SendPort.MaxLength = 6
        Me.Dev_SendPort.Min = 1
        Me.Dev_SendPort.Name = "Dev_SendPort"
        Me.Dev_SendPort.Size = New System.Drawing.Size(80, 20)
        Me.Dev_SendPort.SkaleFaktor = 1
        Me.Dev_SendPort.SliderAlpha = 70
        Me.Dev_SendPort.SliderColor = System.Drawing.SystemColors.Control
        Me.Dev_SendPort.SliderEnable = False
        Me.Dev_SendPort.TabIndex = 2047
        Me.Dev_SendPort.Text = "9998"
        Me.Dev_SendPort.Value = 9998
        Me.Dev_SendPort.ValueInt = 9998
        '
        'Dev_SendPortLabel
        '
        Me.Dev_SendPortLabel.Location = New System.Drawing.Point(16, 208)
        Me.Dev_SendPortLabel.Name = "Dev_SendPortLabel"
        Me.Dev_SendPortLabel.Size = New System.Drawing.Size(160, 20)
        Me.Dev_SendPortLabel.TabIndex = 2046
        Me.Dev_SendPortLabel.Text = "Port mit dem gesendet wird"
        Me.Dev_SendPortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_RecivePort
        '
        Me.Dev_RecivePort.BackColor = System.Drawing.SystemColors.Control
        Me.Dev_RecivePort.BackColor1 = System.Drawing.SystemColors.Control
        Me.Dev_RecivePort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dev_RecivePort.Digits = 0
        Me.Dev_RecivePort.EditColor = System.Drawing.Color.Wheat
        Me.Dev_RecivePort.InputType = MivoTix.NumEditType.DezimalPositiv
        Me.Dev_RecivePort.Location = New System.Drawing.Point(472, 208)
        Me.Dev_RecivePort.LockEnable = True
        Me.Dev_RecivePort.Max = 65000
        Me.Dev_RecivePort.MaxLength = 6
        Me.Dev_RecivePort.Min = 1
        Me.Dev_RecivePort.Name = "Dev_RecivePort"
        Me.Dev_RecivePort.Size = New System.Drawing.Size(80, 20)
        Me.Dev_RecivePort.SkaleFaktor = 1
        Me.Dev_RecivePort.SliderAlpha = 70
        Me.Dev_RecivePort.SliderColor = System.Drawing.SystemColors.Control
        Me.Dev_RecivePort.SliderEnable = False
        Me.Dev_RecivePort.TabIndex = 2043
        Me.Dev_RecivePort.Text = "9999"
        Me.Dev_RecivePort.Value = 9999
        Me.Dev_RecivePort.ValueInt = 9999
        '
        'Dev_RecivePortLabel
        '
        Me.Dev_RecivePortLabel.Location = New System.Drawing.Point(312, 208)
        Me.Dev_RecivePortLabel.Name = "Dev_RecivePortLabel"
        Me.Dev_RecivePortLabel.Size = New System.Drawing.Size(160, 20)
        Me.Dev_RecivePortLabel.TabIndex = 2042
        Me.Dev_RecivePortLabel.Text = "Port auf dem empfangen wird"
        Me.Dev_RecivePortLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_EnableWritePasswordLabel
        '
        Me.Dev_EnableWritePasswordLabel.Location = New System.Drawing.Point(40, 320)
        Me.Dev_EnableWritePasswordLabel.Name = "Dev_EnableWritePasswordLabel"
        Me.Dev_EnableWritePasswordLabel.Size = New System.Drawing.Size(480, 20)
        Me.Dev_EnableWritePasswordLabel.TabIndex = 2041
        Me.Dev_EnableWritePasswordLabel.Text = "Schreiben auf das Gerät mit Passwort"
        Me.Dev_EnableWritePasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_EnableWritePassword
        '
        Me.Dev_EnableWritePassword.BackColor = System.Drawing.Color.White
        Me.Dev_EnableWritePassword.ChangeStatus = True
        Me.Dev_EnableWritePassword.Checked = False
        Me.Dev_EnableWritePassword.FalseColor = System.Drawing.Color.White
        Me.Dev_EnableWritePassword.FalseImage = Nothing
        Me.Dev_EnableWritePassword.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Dev_EnableWritePassword.Location = New System.Drawing.Point(16, 320)
        Me.Dev_EnableWritePassword.Name = "Dev_EnableWritePassword"
        Me.Dev_EnableWritePassword.Size = New System.Drawing.Size(16, 16)
        Me.Dev_EnableWritePassword.TabIndex = 2040
        Me.Dev_EnableWritePassword.TrueColor = System.Drawing.Color.Lime
        Me.Dev_EnableWritePassword.TrueImage = CType(resources.GetObject("Dev_EnableWritePassword.TrueImage"), System.Drawing.Image)
        '
        'Dev_WritePassword
        '
        Me.Dev_WritePassword.BackColor = System.Drawing.SystemColors.Control
        Me.Dev_WritePassword.BackColor1 = System.Drawing.SystemColors.Control
        Me.Dev_WritePassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dev_WritePassword.Digits = 0
        Me.Dev_WritePassword.EditColor = System.Drawing.Color.Wheat
        Me.Dev_WritePassword.InputType = MivoTix.NumEditType.String
        Me.Dev_WritePassword.Location = New System.Drawing.Point(176, 344)
        Me.Dev_WritePassword.LockEnable = True
        Me.Dev_WritePassword.Max = 1000
        Me.Dev_WritePassword.MaxLength = 255
        Me.Dev_WritePassword.Min = 0
        Me.Dev_WritePassword.Name = "Dev_WritePassword"
        Me.Dev_WritePassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.Dev_WritePassword.Size = New System.Drawing.Size(376, 20)
        Me.Dev_WritePassword.SkaleFaktor = 1
        Me.Dev_WritePassword.SliderAlpha = 70
        Me.Dev_WritePassword.SliderColor = System.Drawing.SystemColors.Control
        Me.Dev_WritePassword.SliderEnable = False
        Me.Dev_WritePassword.TabIndex = 2039
        Me.Dev_WritePassword.Text = ""
        Me.Dev_WritePassword.Value = 100
        Me.Dev_WritePassword.ValueInt = 100
        '
        'Dev_WritePasswordLabel
        '
        Me.Dev_WritePasswordLabel.Location = New System.Drawing.Point(16, 344)
        Me.Dev_WritePasswordLabel.Name = "Dev_WritePasswordLabel"
        Me.Dev_WritePasswordLabel.Size = New System.Drawing.Size(160, 20)
        Me.Dev_WritePasswordLabel.TabIndex = 2038
        Me.Dev_WritePasswordLabel.Text = "Netzwerkpasswort Schreiben"
        Me.Dev_WritePasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_EnableReadPasswordLabel
        '
        Me.Dev_EnableReadPasswordLabel.Location = New System.Drawing.Point(40, 264)
        Me.Dev_EnableReadPasswordLabel.Name = "Dev_EnableReadPasswordLabel"
        Me.Dev_EnableReadPasswordLabel.Size = New System.Drawing.Size(480, 20)
        Me.Dev_EnableReadPasswordLabel.TabIndex = 2037
        Me.Dev_EnableReadPasswordLabel.Text = "Lesen vom Gerät nur mit Passwort erlauben"
        Me.Dev_EnableReadPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_EnableReadPassword
        '
        Me.Dev_EnableReadPassword.BackColor = System.Drawing.Color.White
        Me.Dev_EnableReadPassword.ChangeStatus = True
        Me.Dev_EnableReadPassword.Checked = False
        Me.Dev_EnableReadPassword.FalseColor = System.Drawing.Color.White
        Me.Dev_EnableReadPassword.FalseImage = Nothing
        Me.Dev_EnableReadPassword.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Dev_EnableReadPassword.Location = New System.Drawing.Point(16, 264)
        Me.Dev_EnableReadPassword.Name = "Dev_EnableReadPassword"
        Me.Dev_EnableReadPassword.Size = New System.Drawing.Size(16, 16)
        Me.Dev_EnableReadPassword.TabIndex = 2036
        Me.Dev_EnableReadPassword.TrueColor = System.Drawing.Color.Lime
        Me.Dev_EnableReadPassword.TrueImage = CType(resources.GetObject("Dev_EnableReadPassword.TrueImage"), System.Drawing.Image)
        '
        'Dev_ReadPassword
        '
        Me.Dev_ReadPassword.BackColor = System.Drawing.SystemColors.Control
        Me.Dev_ReadPassword.BackColor1 = System.Drawing.SystemColors.Control
        Me.Dev_ReadPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dev_ReadPassword.Digits = 0
        Me.Dev_ReadPassword.EditColor = System.Drawing.Color.Wheat
        Me.Dev_ReadPassword.InputType = MivoTix.NumEditType.String
        Me.Dev_ReadPassword.Location = New System.Drawing.Point(176, 288)
        Me.Dev_ReadPassword.LockEnable = True
        Me.Dev_ReadPassword.Max = 1000
        Me.Dev_ReadPassword.MaxLength = 255
        Me.Dev_ReadPassword.Min = 0
        Me.Dev_ReadPassword.Name = "Dev_ReadPassword"
        Me.Dev_ReadPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(120)
        Me.Dev_ReadPassword.Size = New System.Drawing.Size(376, 20)
        Me.Dev_ReadPassword.SkaleFaktor = 1
        Me.Dev_ReadPassword.SliderAlpha = 70
        Me.Dev_ReadPassword.SliderColor = System.Drawing.SystemColors.Control
        Me.Dev_ReadPassword.SliderEnable = False
        Me.Dev_ReadPassword.TabIndex = 2035
        Me.Dev_ReadPassword.Text = ""
        Me.Dev_ReadPassword.Value = 100
        Me.Dev_ReadPassword.ValueInt = 100
        '
        'Dev_ReadPasswordLabel
        '
        Me.Dev_ReadPasswordLabel.Location = New System.Drawing.Point(16, 288)
        Me.Dev_ReadPasswordLabel.Name = "Dev_ReadPasswordLabel"
        Me.Dev_ReadPasswordLabel.Size = New System.Drawing.Size(160, 20)
        Me.Dev_ReadPasswordLabel.TabIndex = 2034
        Me.Dev_ReadPasswordLabel.Text = "Netzwerkpasswort lesen"
        Me.Dev_ReadPasswordLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_AllowNetworkWriteLabel
        '
        Me.Dev_AllowNetworkWriteLabel.Location = New System.Drawing.Point(40, 160)
        Me.Dev_AllowNetworkWriteLabel.Name = "Dev_AllowNetworkWriteLabel"
        Me.Dev_AllowNetworkWriteLabel.Size = New System.Drawing.Size(480, 20)
        Me.Dev_AllowNetworkWriteLabel.TabIndex = 2033
        Me.Dev_AllowNetworkWriteLabel.Text = "Schreibzugriff auf das Gerät über das Netzwerk erlauben"
        Me.Dev_AllowNetworkWriteLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_AllowNetworkWrite
        '
        Me.Dev_AllowNetworkWrite.BackColor = System.Drawing.Color.White
        Me.Dev_AllowNetworkWrite.ChangeStatus = True
        Me.Dev_AllowNetworkWrite.Checked = False
        Me.Dev_AllowNetworkWrite.FalseColor = System.Drawing.Color.White
        Me.Dev_AllowNetworkWrite.FalseImage = Nothing
        Me.Dev_AllowNetworkWrite.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Dev_AllowNetworkWrite.Location = New System.Drawing.Point(16, 160)
        Me.Dev_AllowNetworkWrite.Name = "Dev_AllowNetworkWrite"
        Me.Dev_AllowNetworkWrite.Size = New System.Drawing.Size(16, 16)
        Me.Dev_AllowNetworkWrite.TabIndex = 2032
        Me.Dev_AllowNetworkWrite.TrueColor = System.Drawing.Color.Lime
        Me.Dev_AllowNetworkWrite.TrueImage = CType(resources.GetObject("Dev_AllowNetworkWrite.TrueImage"), System.Drawing.Image)
        '
        'Dev_NetworkAccessName
        '
        Me.Dev_NetworkAccessName.BackColor = System.Drawing.SystemColors.Control
        Me.Dev_NetworkAccessName.BackColor1 = System.Drawing.SystemColors.Control
        Me.Dev_NetworkAccessName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Dev_NetworkAccessName.Digits = 0
        Me.Dev_NetworkAccessName.EditColor = System.Drawing.Color.Wheat
        Me.Dev_NetworkAccessName.InputType = MivoTix.NumEditType.String
        Me.Dev_NetworkAccessName.Location = New System.Drawing.Point(176, 232)
        Me.Dev_NetworkAccessName.LockEnable = True
        Me.Dev_NetworkAccessName.Max = 1000
        Me.Dev_NetworkAccessName.MaxLength = 255
        Me.Dev_NetworkAccessName.Min = 0
        Me.Dev_NetworkAccessName.Name = "Dev_NetworkAccessName"
        Me.Dev_NetworkAccessName.Size = New System.Drawing.Size(376, 20)
        Me.Dev_NetworkAccessName.SkaleFaktor = 1
        Me.Dev_NetworkAccessName.SliderAlpha = 70
        Me.Dev_NetworkAccessName.SliderColor = System.Drawing.SystemColors.Control
        Me.Dev_NetworkAccessName.SliderEnable = False
        Me.Dev_NetworkAccessName.TabIndex = 2031
        Me.Dev_NetworkAccessName.Text = ""
        Me.Dev_NetworkAccessName.Value = 100
        Me.Dev_NetworkAccessName.ValueInt = 100
        '
        'Dev_NetworkAccessNameLabel
        '
        Me.Dev_NetworkAccessNameLabel.Location = New System.Drawing.Point(16, 232)
        Me.Dev_NetworkAccessNameLabel.Name = "Dev_NetworkAccessNameLabel"
        Me.Dev_NetworkAccessNameLabel.Size = New System.Drawing.Size(160, 20)
        Me.Dev_NetworkAccessNameLabel.TabIndex = 2030
        Me.Dev_NetworkAccessNameLabel.Text = "Freigabename"
        Me.Dev_NetworkAccessNameLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_AcceptChanges
        '
        Me.Dev_AcceptChanges.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Dev_AcceptChanges.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Dev_AcceptChanges.Location = New System.Drawing.Point(352, 376)
        Me.Dev_AcceptChanges.Name = "Dev_AcceptChanges"
        Me.Dev_AcceptChanges.Size = New System.Drawing.Size(200, 22)
        Me.Dev_AcceptChanges.TabIndex = 2029
        Me.Dev_AcceptChanges.Text = "Änderungen übernehmen"
        '
        'Dev_NetworkEnableLabel
        '
        Me.Dev_NetworkEnableLabel.Location = New System.Drawing.Point(40, 136)
        Me.Dev_NetworkEnableLabel.Name = "Dev_NetworkEnableLabel"
        Me.Dev_NetworkEnableLabel.Size = New System.Drawing.Size(480, 20)
        Me.Dev_NetworkEnableLabel.TabIndex = 2028
        Me.Dev_NetworkEnableLabel.Text = "Gerät im Netzwerk freigeben"
        Me.Dev_NetworkEnableLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Dev_NetworkEnable
        '
        Me.Dev_NetworkEnable.BackColor = System.Drawing.Color.White
        Me.Dev_NetworkEnable.ChangeStatus = True
        Me.Dev_NetworkEnable.Checked = False
        Me.Dev_NetworkEnable.FalseColor = System.Drawing.Color.White
        Me.Dev_NetworkEnable.FalseImage = Nothing
        Me.Dev_NetworkEnable.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Dev_NetworkEnable.Location = New System.Drawing.Point(16, 136)
        Me.Dev_NetworkEnable.Name = "Dev_NetworkEnable"
        Me.Dev_NetworkEnable.Size = New System.Drawing.Size(16, 16)
        Me.Dev_NetworkEnable.TabIndex = 2027
        Me.Dev_NetworkEnable.TrueColor = System.Drawing.Color.Lime
        Me.Dev_NetworkEnable.TrueImage = CType(resources.GetObject("Dev_NetworkEnable.TrueImage"), System.Drawing.Image)
        '
        'Dev_DeviceList
        '
        Me.Dev_DeviceList.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.Dev_DeviceList.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.DeviceSerial, Me.DeviceName, Me.NetworkName, Me.DeviceConnection})
        Me.Dev_DeviceList.FullRowSelect = True
        Me.Dev_DeviceList.GridLines = True
        Me.Dev_DeviceList.HideSelection = False
        Me.Dev_DeviceList.LabelWrap = False
        Me.Dev_DeviceList.Location = New System.Drawing.Point(8, 24)
        Me.Dev_DeviceList.MultiSelect = False
        Me.Dev_DeviceList.Name = "Dev_DeviceList"
        Me.Dev_DeviceList.Size = New System.Drawing.Size(544, 96)
        Me.Dev_DeviceList.TabIndex = 2023
        Me.Dev_DeviceList.View = System.Windows.Forms.View.Details
        '
        'DeviceSerial
        '
        Me.DeviceSerial.Text = "Seriennummer"
        Me.DeviceSerial.Width = 111
        '
        'DeviceName
        '
        Me.DeviceName.Text = "Gerätename"
        Me.DeviceName.Width = 158
        '
        'NetworkName
        '
        Me.NetworkName.Text = "Freigabename"
        Me.NetworkName.Width = 199
        '
        'DeviceConnection
        '
        Me.DeviceConnection.Text = "Verbunden"
        Me.DeviceConnection.Width = 72
        '
        'dc_IpList
        '
        Me.dc_IpList.Closable = False
        Me.dc_IpList.Controls.Add(Me.IpList_GroupAdressRange)
        Me.dc_IpList.Controls.Add(Me.IpList_GroupBlacklist)
        Me.dc_IpList.Controls.Add(Me.IpList_GroupWhitelist)
        Me.dc_IpList.Guid = New System.Guid("5e8a2179-a5e3-4593-a6fb-73ac170839c1")
        Me.dc_IpList.Location = New System.Drawing.Point(5, 33)
        Me.dc_IpList.Name = "dc_IpList"
        Me.dc_IpList.Size = New System.Drawing.Size(598, 491)
        Me.dc_IpList.TabIndex = 4
        Me.dc_IpList.Text = "Server Whitelist/Blacklist"
        '
        'IpList_GroupAdressRange
        '
        Me.IpList_GroupAdressRange.Controls.Add(Me.IpList_RangeEnd)
        Me.IpList_GroupAdressRange.Controls.Add(Me.IpList_RangeEndLabel)
        Me.IpList_GroupAdressRange.Controls.Add(Me.IpList_RangeBegin)
        Me.IpList_GroupAdressRange.Controls.Add(Me.IpList_RangeBeginLabel)
        Me.IpList_GroupAdressRange.Controls.Add(Me.IpListRangeLabel)
        Me.IpList_GroupAdressRange.Location = New System.Drawing.Point(8, 8)
        Me.IpList_GroupAdressRange.Name = "IpList_GroupAdressRange"
        Me.IpList_GroupAdressRange.Size = New System.Drawing.Size(560, 56)
        Me.IpList_GroupAdressRange.TabIndex = 2035
        Me.IpList_GroupAdressRange.TabStop = False
        Me.IpList_GroupAdressRange.Text = "Adressbereich auswählen"
        '
        'IpList_RangeEnd
        '
        Me.IpList_RangeEnd.BackColor = System.Drawing.SystemColors.Control
        Me.IpList_RangeEnd.BackColor1 = System.Drawing.SystemColors.Control
        Me.IpList_RangeEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IpList_RangeEnd.Digits = 0
        Me.IpList_RangeEnd.EditColor = System.Drawing.Color.Wheat
        Me.IpList_RangeEnd.InputType = MivoTix.NumEditType.String
        Me.IpList_RangeEnd.Location = New System.Drawing.Point(436, 18)
        Me.IpList_RangeEnd.LockEnable = True
        Me.IpList_RangeEnd.Max = 1000
        Me.IpList_RangeEnd.MaxLength = 15
        Me.IpList_RangeEnd.Min = 0
        Me.IpList_RangeEnd.Name = "IpList_RangeEnd"
        Me.IpList_RangeEnd.Size = New System.Drawing.Size(112, 20)
        Me.IpList_RangeEnd.SkaleFaktor = 1
        Me.IpList_RangeEnd.SliderAlpha = 70
        Me.IpList_RangeEnd.SliderColor = System.Drawing.SystemColors.Control
        Me.IpList_RangeEnd.SliderEnable = False
        Me.IpList_RangeEnd.TabIndex = 2039
        Me.IpList_RangeEnd.Text = "192.168.0.0"
        Me.IpList_RangeEnd.Value = 100
        Me.IpList_RangeEnd.ValueInt = 100
        '
        'IpList_RangeEndLabel
        '
        Me.IpList_RangeEndLabel.Location = New System.Drawing.Point(364, 18)
        Me.IpList_RangeEndLabel.Name = "IpList_RangeEndLabel"
        Me.IpList_RangeEndLabel.Size = New System.Drawing.Size(72, 20)
        Me.IpList_RangeEndLabel.TabIndex = 2038
        Me.IpList_RangeEndLabel.Text = "Ende"
        Me.IpList_RangeEndLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IpList_RangeBegin
        '
        Me.IpList_RangeBegin.BackColor = System.Drawing.SystemColors.Control
        Me.IpList_RangeBegin.BackColor1 = System.Drawing.SystemColors.Control
        Me.IpList_RangeBegin.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IpList_RangeBegin.Digits = 0
        Me.IpList_RangeBegin.EditColor = System.Drawing.Color.Wheat
        Me.IpList_RangeBegin.InputType = MivoTix.NumEditType.String
        Me.IpList_RangeBegin.Location = New System.Drawing.Point(236, 18)
        Me.IpList_RangeBegin.LockEnable = True
        Me.IpList_RangeBegin.Max = 1000
        Me.IpList_RangeBegin.MaxLength = 15
        Me.IpList_RangeBegin.Min = 0
        Me.IpList_RangeBegin.Name = "IpList_RangeBegin"
        Me.IpList_RangeBegin.Size = New System.Drawing.Size(112, 20)
        Me.IpList_RangeBegin.SkaleFaktor = 1
        Me.IpList_RangeBegin.SliderAlpha = 70
        Me.IpList_RangeBegin.SliderColor = System.Drawing.SystemColors.Control
        Me.IpList_RangeBegin.SliderEnable = False
        Me.IpList_RangeBegin.TabIndex = 2037
        Me.IpList_RangeBegin.Text = "192.168.0.0"
        Me.IpList_RangeBegin.Value = 100
        Me.IpList_RangeBegin.ValueInt = 100
        '
        'IpList_RangeBeginLabel
        '
        Me.IpList_RangeBeginLabel.Location = New System.Drawing.Point(164, 18)
        Me.IpList_RangeBeginLabel.Name = "IpList_RangeBeginLabel"
        Me.IpList_RangeBeginLabel.Size = New System.Drawing.Size(72, 20)
        Me.IpList_RangeBeginLabel.TabIndex = 2036
        Me.IpList_RangeBeginLabel.Text = "Anfang"
        Me.IpList_RangeBeginLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IpListRangeLabel
        '
        Me.IpListRangeLabel.Location = New System.Drawing.Point(16, 18)
        Me.IpListRangeLabel.Name = "IpListRangeLabel"
        Me.IpListRangeLabel.Size = New System.Drawing.Size(136, 20)
        Me.IpListRangeLabel.TabIndex = 2035
        Me.IpListRangeLabel.Text = "IP Adressbereich"
        Me.IpListRangeLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'IpList_GroupBlacklist
        '
        Me.IpList_GroupBlacklist.Controls.Add(Me.IpList_BlacklistRemoveIp)
        Me.IpList_GroupBlacklist.Controls.Add(Me.IpList_BlacklistAddIp)
        Me.IpList_GroupBlacklist.Controls.Add(Me.IpList_Blacklist)
        Me.IpList_GroupBlacklist.Location = New System.Drawing.Point(8, 264)
        Me.IpList_GroupBlacklist.Name = "IpList_GroupBlacklist"
        Me.IpList_GroupBlacklist.Size = New System.Drawing.Size(560, 184)
        Me.IpList_GroupBlacklist.TabIndex = 2011
        Me.IpList_GroupBlacklist.TabStop = False
        Me.IpList_GroupBlacklist.Text = "Blacklist"
        '
        'IpList_BlacklistRemoveIp
        '
        Me.IpList_BlacklistRemoveIp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.IpList_BlacklistRemoveIp.Location = New System.Drawing.Point(304, 152)
        Me.IpList_BlacklistRemoveIp.Name = "IpList_BlacklistRemoveIp"
        Me.IpList_BlacklistRemoveIp.Size = New System.Drawing.Size(240, 22)
        Me.IpList_BlacklistRemoveIp.TabIndex = 2028
        Me.IpList_BlacklistRemoveIp.Text = "Lösche IP aus der Blacklist"
        '
        'IpList_BlacklistAddIp
        '
        Me.IpList_BlacklistAddIp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.IpList_BlacklistAddIp.Location = New System.Drawing.Point(8, 152)
        Me.IpList_BlacklistAddIp.Name = "IpList_BlacklistAddIp"
        Me.IpList_BlacklistAddIp.Size = New System.Drawing.Size(248, 22)
        Me.IpList_BlacklistAddIp.TabIndex = 2027
        Me.IpList_BlacklistAddIp.Text = "Füge IP Adresse ein die Blacklist ein"
        '
        'IpList_Blacklist
        '
        Me.IpList_Blacklist.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.IpList_Blacklist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IpList_Blacklist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.BlacklistBeginIp, Me.BlacklistEndIp})
        Me.IpList_Blacklist.FullRowSelect = True
        Me.IpList_Blacklist.GridLines = True
        Me.IpList_Blacklist.HideSelection = False
        Me.IpList_Blacklist.LabelWrap = False
        Me.IpList_Blacklist.Location = New System.Drawing.Point(8, 24)
        Me.IpList_Blacklist.MultiSelect = False
        Me.IpList_Blacklist.Name = "IpList_Blacklist"
        Me.IpList_Blacklist.Size = New System.Drawing.Size(544, 120)
        Me.IpList_Blacklist.TabIndex = 2021
        Me.IpList_Blacklist.View = System.Windows.Forms.View.Details
        '
        'BlacklistBeginIp
        '
        Me.BlacklistBeginIp.Text = "Anfang des zu blockenden IP Bereichs"
        Me.BlacklistBeginIp.Width = 230
        '
        'BlacklistEndIp
        '
        Me.BlacklistEndIp.Text = "Ende des zu blockenden IP Bereichs"
        Me.BlacklistEndIp.Width = 230
        '
        'IpList_GroupWhitelist
        '
        Me.IpList_GroupWhitelist.Controls.Add(Me.IpList_WhitelistRemoveIp)
        Me.IpList_GroupWhitelist.Controls.Add(Me.IpList_WhitelistAddIp)
        Me.IpList_GroupWhitelist.Controls.Add(Me.IpList_Whitelist)
        Me.IpList_GroupWhitelist.Location = New System.Drawing.Point(8, 72)
        Me.IpList_GroupWhitelist.Name = "IpList_GroupWhitelist"
        Me.IpList_GroupWhitelist.Size = New System.Drawing.Size(560, 184)
        Me.IpList_GroupWhitelist.TabIndex = 2010
        Me.IpList_GroupWhitelist.TabStop = False
        Me.IpList_GroupWhitelist.Text = "Whitelist"
        '
        'IpList_WhitelistRemoveIp
        '
        Me.IpList_WhitelistRemoveIp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.IpList_WhitelistRemoveIp.Location = New System.Drawing.Point(304, 152)
        Me.IpList_WhitelistRemoveIp.Name = "IpList_WhitelistRemoveIp"
        Me.IpList_WhitelistRemoveIp.Size = New System.Drawing.Size(248, 22)
        Me.IpList_WhitelistRemoveIp.TabIndex = 2028
        Me.IpList_WhitelistRemoveIp.Text = "Lösche IP aus der Whitelist"
        '
        'IpList_WhitelistAddIp
        '
        Me.IpList_WhitelistAddIp.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.IpList_WhitelistAddIp.Location = New System.Drawing.Point(8, 152)
        Me.IpList_WhitelistAddIp.Name = "IpList_WhitelistAddIp"
        Me.IpList_WhitelistAddIp.Size = New System.Drawing.Size(248, 22)
        Me.IpList_WhitelistAddIp.TabIndex = 2027
        Me.IpList_WhitelistAddIp.Text = "Füge IP Adresse ein die Whitelist ein"
        '
        'IpList_Whitelist
        '
        Me.IpList_Whitelist.Activation = System.Windows.Forms.ItemActivation.OneClick
        Me.IpList_Whitelist.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.IpList_Whitelist.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.WhitelistBeginIp, Me.WhitelistEndIp})
        Me.IpList_Whitelist.FullRowSelect = True
        Me.IpList_Whitelist.GridLines = True
        Me.IpList_Whitelist.HideSelection = False
        Me.IpList_Whitelist.LabelWrap = False
        Me.IpList_Whitelist.Location = New System.Drawing.Point(8, 24)
        Me.IpList_Whitelist.MultiSelect = False
        Me.IpList_Whitelist.Name = "IpList_Whitelist"
        Me.IpList_Whitelist.Size = New System.Drawing.Size(544, 120)
        Me.IpList_Whitelist.TabIndex = 2021
        Me.IpList_Whitelist.View = System.Windows.Forms.View.Details
        '
        'WhitelistBeginIp
        '
        Me.WhitelistBeginIp.Text = "Anfang des freigegeben IP Bereichs"
        Me.WhitelistBeginIp.Width = 230
        '
        'WhitelistEndIp
        '
        Me.WhitelistEndIp.Text = "Ende des freigegeben IP Bereichs"
        Me.WhitelistEndIp.Width = 230
        '
        'DocumentContainer
        '
        Me.DocumentContainer.Controls.Add(Me.dc_DeviceConfig)
        Me.DocumentContainer.Controls.Add(Me.dc_ServerSearch)
        Me.DocumentContainer.Controls.Add(Me.dc_NetDevices)
        Me.DocumentContainer.Controls.Add(Me.dc_IpList)
        Me.DocumentContainer.Cursor = System.Windows.Forms.Cursors.Default
        Me.DocumentContainer.Guid = New System.Guid("20894b01-6635-48ad-8ff4-9fad5073f3b9")
        Me.DocumentContainer.LayoutSystem = New TD.SandDock.SplitLayoutSystem(250, 400, System.Windows.Forms.Orientation.Horizontal, New TD.SandDock.LayoutSystemBase() {New TD.SandDock.DocumentLayoutSystem(606, 527, New TD.SandDock.DockControl() {Me.dc_DeviceConfig, Me.dc_ServerSearch, Me.dc_NetDevices, Me.dc_IpList}, Me.dc_ServerSearch)})
        Me.DocumentContainer.Location = New System.Drawing.Point(0, 0)
        Me.DocumentContainer.Manager = Nothing
        Me.DocumentContainer.Name = "DocumentContainer"
        Me.DocumentContainer.Renderer = New TD.SandDock.Rendering.Office2003Renderer
        Me.DocumentContainer.Size = New System.Drawing.Size(608, 529)
        Me.DocumentContainer.TabIndex = 0
        '
        'frm_add_netdevice
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.AutoScroll = True
        Me.AutoScrollMinSize = New System.Drawing.Size(350, 400)
        Me.ClientSize = New System.Drawing.Size(608, 529)
        Me.Controls.Add(Me.DocumentContainer)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frm_add_netdevice"
        Me.Text = "Netzwerk Einstellungen"
        Me.dc_NetDevices.ResumeLayout(False)
        Me.NetDev_GroupConfig.ResumeLayout(False)
        Me.dc_ServerSearch.ResumeLayout(False)
        Me.Serv_GroupFoundDevices.ResumeLayout(False)
        Me.Serv_GroupServerSearch.ResumeLayout(False)
        Me.dc_DeviceConfig.ResumeLayout(False)
        Me.Dev_GroupNetworkConfig.ResumeLayout(False)
        Me.dc_IpList.ResumeLayout(False)
        Me.IpList_GroupAdressRange.ResumeLayout(False)
        Me.IpList_GroupBlacklist.ResumeLayout(False)
        Me.IpList_GroupWhitelist.ResumeLayout(False)
        Me.DocumentContainer.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
