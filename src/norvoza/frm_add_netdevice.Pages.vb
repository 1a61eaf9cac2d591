' Lets the user find network devices, store them, and edit the allowed and blocked IP ranges and
' each device's network settings. On load the form fills the first three subnet fields from the
' local address, loads both IP lists and translates its control texts. A scan lists the hosts the
' scanner reports. Selecting a host sends a request and starts a server; the first reply fills the
' detail fields and is held in DeviceInformationList until the add button writes it through
' frm_Main.DataBaseIntern. Scanner and Server are shared fields: each new scan or selection
' replaces them, and scan end or the first reply releases them.
Imports System.Threading
Imports System.ServiceProcess
Imports System.Net

Partial Public Class frm_add_netdevice
    Inherits System.Windows.Forms.Form

#Region "Form"

    ''' <summary>
    ''' Fills the subnet fields before loading the lists and texts. The local address must contain
    ''' at least three dots, because each pass cuts off the text up to the next dot.
    ''' </summary>
    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        'Ip füllen
        Dim position As Integer
        Dim LIP As String = MivoTix.Network.NetInterop.GetLocalIP()
        position = InStr(LIP, ".", CompareMethod.Text)
        Serv_SubNet1.ValueInt = Convert.ToInt32(LIP.Substring(0, position - 1))
        LIP = LIP.Remove(0, position)
        position = InStr(LIP, ".", CompareMethod.Text)
        Serv_SubNet2.ValueInt = Convert.ToInt32(LIP.Substring(0, position - 1))
        LIP = LIP.Remove(0, position)
        position = InStr(LIP, ".", CompareMethod.Text)
        Serv_SubNet3.ValueInt = Convert.ToInt32(LIP.Substring(0, position - 1))
        LIP = LIP.Remove(0, position)

        'Ip Listen laden
        Me.IpList_WhitelistRefersh()
        Me.IpList_BlacklistRefersh()

        ' Sprache must be set before ReplaceSoftwareTexts, which receives it as the language key
        ' for every lookup.
        Sprache = frm_Main.Language

        Call ReplaceSoftwareTexts(Sprache)

    End Sub

    ''' <summary>
    ''' Stops a server that is still waiting for a device reply. When the reply has already arrived,
    ''' or no host was selected, Server is Nothing and nothing is stopped.
    ''' </summary>
    Protected Overrides Sub OnClosing(ByVal e As System.ComponentModel.CancelEventArgs)
        If Not Server Is Nothing Then
            'Server anhalten
            Server.StopServer()
        End If
    End Sub

#End Region

#Region "Language"
    '--------------------------------------------------------------------------------------
    'Sprachtexte einfügen
    '--------------------------------------------------------------------------------------
    Private Sub LanguageReplaceDynamicTexts(ByRef Tetxs As MessageStringsTubemeter1, ByVal Lanuguage As String)
    End Sub

    '--------------------------------------------------------------------------------------
    ' Erstellen der Listeliste
    ' Label.Add(Form.Control)
    '--------------------------------------------------------------------------------------
    Private Sub FillObjectList(ByRef List As Collection, ByVal Ctrl As Control.ControlCollection)
        ' Depth-first recursion adds each control before its children, so the collection ends up
        ' holding every nested control on the form, not only the top-level ones.
        For Each CurrentControl As Control In Ctrl
            List.Add(CurrentControl)
            Me.FillObjectList(List, CurrentControl.Controls)
        Next
    End Sub

    '--------------------------------------------------------------------------------------
    ' Parsen einer Listeliste
    ' Label.Add(Form.Control)
    '--------------------------------------------------------------------------------------
    Private Sub ReplaceSoftwareTexts(ByVal Language As String)

        Dim List As New Collection

        Me.FillObjectList(List, Me.Controls)


        ' Each check compares types with GetType Is, which is an exact match, so subclasses of
        ' these control types are not translated. Each text is looked up in the database by
        ' control name and language.
        For Each CurrentControl As Control In List

            If CurrentControl.GetType Is GetType(MivoTix.Label) Then
                Dim CurrentLabel As MivoTix.Label = CType(CurrentControl, MivoTix.Label)
                CurrentLabel.Text = frm_Main.DataBase.NetworkGetLanguageString(CurrentLabel.Name, Language)
            End If

            If CurrentControl.GetType Is GetType(GroupBox) Then
                Dim CurrentGroupBox As GroupBox = CType(CurrentControl, GroupBox)
                CurrentGroupBox.Text = frm_Main.DataBase.NetworkGetLanguageString(CurrentGroupBox.Name, Language)
            End If

            If CurrentControl.GetType Is GetType(Button) Then
                Dim CurrentButton As Button = CType(CurrentControl, Button)
                ' Buttons without a name are skipped because the name is the lookup key.
                If CurrentButton.Name.Length <> 0 Then
                    CurrentButton.Text = frm_Main.DataBase.NetworkGetLanguageString(CurrentButton.Name, Language)
                End If
            End If

            If CurrentControl.GetType Is GetType(TD.SandDock.DockControl) Then
                Dim CurrentDockControl As TD.SandDock.DockControl = CType(CurrentControl, TD.SandDock.DockControl)
                CurrentDockControl.Text = frm_Main.DataBase.NetworkGetLanguageString(CurrentDockControl.Name, Language)
            End If

            If CurrentControl.GetType Is GetType(ListView) Then
                Dim CurrentListView As ListView = CType(CurrentControl, ListView)
                For Each Collum As ColumnHeader In CurrentListView.Columns
                    ' Columns are not looked up by name; the key joins the list view's name,
                    ' "Colum:" and the column index. For example, the first column of
                    ' Serv_ServerList uses "Serv_ServerListColum:0".
                    Collum.Text = frm_Main.DataBase.NetworkGetLanguageString(Collum.ListView.Name & "Colum:" & Collum.Index.ToString, Language)
                Next
            End If

        Next
    End Sub

#End Region

#Region "AutoScan"
    Private Sub Serv_StartServerSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Serv_StartServerSearch.Click
        Dim IP As String = Serv_SubNet1.Text & "." & Serv_SubNet2.Text & "." & Serv_SubNet3.Text & ".0"
        Dim ReciveNetworkPort As Integer = Serv_RecivePort.ValueInt
        Dim ThreadCount As Integer = Serv_ActiveSearchThreads.ValueInt
        Dim TimeOut As Integer = Serv_MaxRespondTime.ValueInt

        Try
            ' The constructor and StartScan are both inside the Try. If either fails, its message
            ' appears as a row in the server list and the start button stays enabled.
            Scanner = New MivoTix.Network.ServerScanner(IP, ReciveNetworkPort, ThreadCount, TimeOut, True, 1)

            Serv_ServerList.Items.Clear()
            Me.Serv_ServerList.Refresh()
            ' The button stays disabled until OnScanComplete re-enables it, so a second click
            ' cannot replace Scanner while a scan is running.
            Me.Serv_StartServerSearch.Enabled = False
            Scanner.StartScan()
        Catch ex As Exception
            Serv_ServerList.Items.Add(ex.Message)
            Me.Serv_StartServerSearch.Enabled = True
        End Try
    End Sub

    ''' <summary>
    ''' Called once for each host the scanner finds. The row text is the IP and the second column is
    ''' the host name; the selection handler below reads that layout.
    ''' </summary>
    Private Sub OnIPFound(ByVal Hostdata As MivoTix.Network.Hostdata) Handles Scanner.IPfound
        Dim Listitem As ListViewItem
        Listitem = New ListViewItem
        Listitem.Text = Hostdata.IP
        Listitem.SubItems.Add(Hostdata.Hostname)
        Serv_ServerList.Items.Add(Listitem)
        Me.Serv_ServerList.Refresh()
    End Sub

    ''' <summary>
    ''' Advances the bar one step per scanner event and shows the bar's current value as its text.
    ''' </summary>
    Private Sub OnPBEvent() Handles Scanner.PerformPBStep
        Serv_FindServerProgressBar.PerformStep()
        Serv_FindServerProgressBar.Text = Serv_FindServerProgressBar.Value.ToString
    End Sub

    Private Sub OnScanComplete() Handles Scanner.ScanFinished
        ' Processes pending window messages before Scanner is released, the bar is reset to 0 and
        ' the start button is enabled again.
        Application.DoEvents()

        Scanner = Nothing
        Serv_FindServerProgressBar.Value = 0
        Me.Serv_ServerList.Refresh()
        Me.Serv_StartServerSearch.Enabled = True
    End Sub

    ''' <summary>
    ''' Asks the selected host for its details. A new server is started first, listening on the send
    ''' port, and the request tells the host to answer there.
    ''' </summary>
    Private Sub Serv_ServerList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Serv_ServerList.SelectedIndexChanged
        'Requestbauen
        Dim XmlClass As New MivoTix.Network.XmlProtocol
        Dim lPort As Integer = Serv_RecivePort.ValueInt
        Dim sPort As Integer = Serv_SendPort.ValueInt

        ' Rows without a second column are ignored, such as an exception message added by the
        ' start handler.
        If Serv_ServerList.SelectedItems.Count = 0 Then Exit Sub
        If Serv_ServerList.SelectedItems(0).SubItems.Count < 2 Then Exit Sub

        Dim IP As String
        ' In VB a string compared with Nothing also matches the empty string, so an empty host
        ' name falls back to the IP in the row text.
        If Serv_ServerList.SelectedItems(0).SubItems(1).Text <> Nothing Then
            IP = Serv_ServerList.SelectedItems(0).SubItems(1).Text
        Else
            IP = Serv_ServerList.SelectedItems(0).Text
        End If

        ' Clearing the selection raises SelectedIndexChanged again, and that nested call exits at
        ' the count check above.
        Serv_ServerList.SelectedItems(0).Selected = False

        ' Only one server exists at a time. A previous server still waiting for a reply is stopped
        ' before a new one is created on the send port.
        If Not Server Is Nothing Then
            'Server anhalten
            Server.StopServer()
            Server = Nothing
        End If
        'Server starten
        Server = New MivoTix.Network.ServerClass(sPort, True, frm_Main.DataBase.GetStartUpPath.ToString)


        ' The request header carries the port and local IP of the new server as the answer
        ' address, with protocol type 1001. The request itself goes to the host on the receive
        ' port.
        Dim Data As MivoTix.Network.XmlProtocol.RequestHeaderData
        Data.AnswerPort = sPort
        Data.RequestIp = Server.LocalIP
        Data.ProtocolType = 1001

        Dim MessageOut As String = XmlClass.DataToXmlRequestHeader(Data)

        'Request senden
        Client.SendMessage(IP, lPort, MessageOut)

        'Ausgabe:
        Serv_RequestListBox.Items.Clear()
        ' The request list is cleared on each selection, so it shows only the latest request and
        ' the replies that follow it.
        Serv_RequestListBox.Items.Add(IP & ": " & MessageOut)
    End Sub

    ''' <summary>
    ''' Handles the reply to the request sent by the selection handler. Only a reply of protocol
    ''' type 1000 is parsed into the detail fields; any other reply blanks them.
    ''' </summary>
    Private Sub Server_IncomingMessage(ByVal eventargs As MivoTix.Network.ServerClass.InMessEvArgs) Handles Server.IncomingMessage
        Dim XmlClass As New MivoTix.Network.XmlProtocol
        Dim message As String = eventargs.message
        Dim rawmessage As String = eventargs.message
        Dim ip As String = eventargs.senderIP
        Dim hostname As String = eventargs.HostName

        Serv_RequestListBox.Items.Add(eventargs.message & ": " & eventargs.senderIP)

        ' The list is cleared on every reply, so it holds at most the latest parsed header, and
        ' none after a reply of another type. Serv_DeviceAdd_Click reads its first entry.
        DeviceInformationList.Clear()
        Dim Protocol As Integer = XmlClass.GetXmlProtcolType(message)

        If Protocol = 1000 Then

            Dim HeaderData As MivoTix.Network.XmlProtocol.HeaderData = XmlClass.XmlHeaderToData(message)
            ' The header's ServerIp is replaced by the sender address reported by the server
            ' event.
            HeaderData.ServerIp = ip
            Serv_DeviceType.Text = HeaderData.ProductName
            Serv_DeviceName.Text = HeaderData.DeviceName
            ' Version numbers are stored in hundredths. A firmware value of 105 divided by 100 is
            ' 1.05, and "F2" shows it as "1.05"; the OS and hardware values are formatted the same
            ' way.
            Serv_DeviceFirmware.Text = (HeaderData.DeviceFirmware / 100).ToString("F2")
            Serv_DeviceOs.Text = (HeaderData.DeviceOS / 100).ToString("F2")
            Serv_DeviceHardware.Text = (HeaderData.DeviceHardware / 100).ToString("F2")
            Serv_Ip.Text = hostname & " : " & ip

            DeviceInformationList.Add(HeaderData)
        Else
            Serv_DeviceType.Text = ""
            Serv_DeviceName.Text = ""
            Serv_DeviceFirmware.Text = ""
            Serv_DeviceOs.Text = ""
            Serv_DeviceHardware.Text = ""
            Serv_Ip.Text = ""
        End If

        'Server stoppen
        Server.StopServer()
        ' The server is released after its first reply, so later replies are not received until
        ' another host is selected.
        Server = Nothing
    End Sub

    ''' <summary>
    ''' Writes the held reply into the device database. The product name both picks the branch and,
    ''' together with the serial, is the lookup key that decides between adding and updating. For a
    ''' product name matched by none of the branches, the held header is cleared and nothing is
    ''' written.
    ''' </summary>
    Private Sub Serv_DeviceAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Serv_DeviceAdd.Click
        Dim outputData As DataBaseAccessDeclerations.myDeviceDataStruct
        If DeviceInformationList.Count > 0 Then
            Dim hdata As MivoTix.Network.XmlProtocol.HeaderData = CType(DeviceInformationList(0), MivoTix.Network.XmlProtocol.HeaderData)
            DeviceInformationList.Clear()

            If hdata.ProductName = "aquaero Revision 4" Then
                ' When no stored record exists, a complete record is built: connection "Network",
                ' the header's server name as connection string, versions, access name and ports
                ' from the header, and defaults of read timer 1, logging timer 5, profile 0 and
                ' device type 2.
                If Not frm_Main.DataBaseIntern.GetDeviceInformation_ByName("aquaero Revision 4", hdata.DeviceSerial.ToString, outputData) Then
                    'Keine Daten Vorhanden
                    '-------------------------------------------------------------------------
                    'DevicceInfo
                    outputData.DeviceName = hdata.DeviceName.Trim
                    outputData.DeviceConnection = "Network"
                    outputData.DeviceConnectionString = hdata.ServerName

                    outputData.DeviceFirmwareVersion = hdata.DeviceFirmware
                    outputData.DeviceHardwareVersion = hdata.DeviceHardware

                    outputData.NetworkAccessName = hdata.DeviceAccessName


                    outputData.NetworkRecivePort = hdata.ServerRecivePort
                    outputData.NetworkSendPort = hdata.ServerSendPort

                    outputData.DeviceOSVersion = hdata.DeviceOS
                    outputData.ProductName = "aquaero Revision 4"
                    outputData.DeviceSerial = hdata.DeviceSerial.ToString.Trim

                    outputData.DeviceReadTimer = 1
                    outputData.DeviceLoggingTimer = 5
                    outputData.DeviceProfil = 0

                    outputData.DeviceType = 2
                    frm_Main.DataBaseIntern.AddDeviceInformation(outputData)
                Else
                    'Daten eintragen bzw.updaten
                    '-------------------------------------------------------------------------
                    'DevicceInfo
                    outputData.DeviceName = hdata.DeviceName.Trim
                    ' For an existing record only the name, connection, versions, device type,
                    ' access name and ports are overwritten. Product name, serial, timers and
                    ' profile keep their stored values.
                    outputData.DeviceConnection = "Network"
                    outputData.DeviceConnectionString = hdata.ServerName

                    outputData.DeviceFirmwareVersion = hdata.DeviceFirmware
                    outputData.DeviceHardwareVersion = hdata.DeviceHardware

                    outputData.DeviceOSVersion = hdata.DeviceOS


                    'NetworkConfig

                    outputData.DeviceType = 2
                    outputData.NetworkAccessName = hdata.DeviceAccessName

                    outputData.NetworkRecivePort = hdata.ServerRecivePort
                    outputData.NetworkSendPort = hdata.ServerSendPort
                    frm_Main.DataBaseIntern.UpdateDeviceInformation(outputData)

                End If
                ' Brings the network-device dock forward after the record is stored.
                Me.dc_NetDevices.Activate()
            ElseIf hdata.ProductName = "multiswitch Revision 141" Then
                ' Same add-or-update steps as the branch above, keyed by this branch's product
                ' name and the serial.
                If Not frm_Main.DataBaseIntern.GetDeviceInformation_ByName("multiswitch Revision 141", hdata.DeviceSerial.ToString, outputData) Then
                    'Keine Daten Vorhanden
                    '-------------------------------------------------------------------------
                    'DevicceInfo
                    outputData.DeviceName = hdata.DeviceName.Trim
                    outputData.DeviceConnection = "Network"
                    outputData.DeviceConnectionString = hdata.ServerName

                    outputData.DeviceFirmwareVersion = hdata.DeviceFirmware
                    outputData.DeviceHardwareVersion = hdata.DeviceHardware

                    outputData.NetworkAccessName = hdata.DeviceAccessName


                    outputData.NetworkRecivePort = hdata.ServerRecivePort
                    outputData.NetworkSendPort = hdata.ServerSendPort

                    outputData.DeviceOSVersion = hdata.DeviceOS
                    outputData.ProductName = "multiswitch Revision 141"
                    outputData.DeviceSerial = hdata.DeviceSerial.ToString.Trim

                    outputData.DeviceReadTimer = 1
                    outputData.DeviceLoggingTimer = 5
                    outputData.DeviceProfil = 0

                    outputData.DeviceType = 2
                    frm_Main.DataBaseIntern.AddDeviceInformation(outputData)
                Else
                    'Daten eintragen bzw.updaten
                    '-------------------------------------------------------------------------
                    'DevicceInfo

                    outputData.DeviceName = hdata.DeviceName.Trim
                    outputData.DeviceConnection = "Network"
                    outputData.DeviceConnectionString = hdata.ServerName

                    outputData.DeviceFirmwareVersion = hdata.DeviceFirmware
                    outputData.DeviceHardwareVersion = hdata.DeviceHardware

                    outputData.DeviceOSVersion = hdata.DeviceOS


                    'NetworkConfig

                    outputData.DeviceType = 2
                    outputData.NetworkAccessName = hdata.DeviceAccessName

                    outputData.NetworkRecivePort = hdata.ServerRecivePort
                    outputData.NetworkSendPort = hdata.ServerSendPort
                    frm_Main.DataBaseIntern.UpdateDeviceInformation(outputData)

                End If
                Me.dc_NetDevices.Activate()
            ElseIf hdata.ProductName = "tubemeter Revision 1" Then
                ' Same add-or-update steps again for the third product name. The new-record
                ' defaults and the fields overwritten on update match the other branches.
                If Not frm_Main.DataBaseIntern.GetDeviceInformation_ByName("tubemeter Revision 1", hdata.DeviceSerial.ToString, outputData) Then
                    'Keine Daten Vorhanden
                    '-------------------------------------------------------------------------
                    'DevicceInfo

                    outputData.DeviceName = hdata.DeviceName.Trim
                    outputData.DeviceConnection = "Network"
                    outputData.DeviceConnectionString = hdata.ServerName

                    outputData.DeviceFirmwareVersion = hdata.DeviceFirmware
                    outputData.DeviceHardwareVersion = hdata.DeviceHardware

                    outputData.NetworkAccessName = hdata.DeviceAccessName


                    outputData.NetworkRecivePort = hdata.ServerRecivePort
                    outputData.NetworkSendPort = hdata.ServerSendPort

                    outputData.DeviceOSVersion = hdata.DeviceOS
                    outputData.ProductName = "tubemeter Revision 1"
                    outputData.DeviceSerial = hdata.DeviceSerial.ToString.Trim

                    outputData.DeviceReadTimer = 1
                    outputData.DeviceLoggingTimer = 5
                    outputData.DeviceProfil = 0

                    outputData.DeviceType = 2

                    frm_Main.DataBaseIntern.AddDeviceInformation(outputData)
                Else
                    'Daten eintragen bzw.updaten
                    '-------------------------------------------------------------------------
                    'DevicceInfo

                    outputData.DeviceName = hdata.DeviceName.Trim
                    outputData.DeviceConnection = "Network"
                    outputData.DeviceConnectionString = hdata.ServerName

                    outputData.DeviceFirmwareVersion = hdata.DeviceFirmware
                    outputData.DeviceHardwareVersion = hdata.DeviceHardware

                    outputData.DeviceOSVersion = hdata.DeviceOS

                    outputData.DeviceType = 2
                    outputData.NetworkAccessName = hdata.DeviceAccessName


                    outputData.NetworkRecivePort = hdata.ServerRecivePort
                    outputData.NetworkSendPort = hdata.ServerSendPort

                    frm_Main.DataBaseIntern.UpdateDeviceInformation(outputData)

                End If
                Me.dc_NetDevices.Activate()
            End If

        End If
    End Sub
#End Region

#Region "IpList"
    'Check Ip------------------------------------------------------------------------------
    Private Function CheckIp(ByRef Ip As String) As Boolean
        ' Parsing through IPAddress replaces Ip with the parsed address's normalised text. Ip is
        ' ByRef and callers pass a TextBox's Text property, so VB copies the normalised text back
        ' into the box. If Parse throws, the result is False and Ip is left unchanged.
        Dim ip2 As IPAddress
        Dim Valid As Boolean = False
        Try
            ip2 = System.Net.IPAddress.Parse(Ip)
            Ip = ip2.ToString
            Valid = True
        Catch ex As Exception
            Valid = False
        End Try
        Return Valid

    End Function

    'Liste füllen
    Private Sub IpList_WhitelistRefersh()
        Dim Liste() As DataBaseAccessDeclerations.TIpListData
        ' Type 1 reads the whitelist entries. The Nothing check below covers the case where the
        ' call leaves the array unset.
        frm_Main.DataBaseIntern.NetworkGetIpList(Liste, 1)

        IpList_Whitelist.Items.Clear()

        If Not Liste Is Nothing Then
            For c As Integer = 0 To Liste.Length - 1
                Dim Listitem As New ListViewItem
                Listitem.Text = Liste(c).IpBegin
                Listitem.SubItems.Add(Liste(c).IpEnd)
                IpList_Whitelist.Items.Add(Listitem)

            Next
        End If

    End Sub

    Private Sub IpList_WhitelistAddIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IpList_WhitelistAddIp.Click

        If Not Me.CheckIp(IpList_RangeBegin.Text) Then
            MessageBox.Show("Bitte Ip im richitgen format eingeben. (xxx.xxx.xxx.xxx)")
            Exit Sub
        End If

        Dim Ip1Ok As Boolean = Me.CheckIp(IpList_RangeBegin.Text)
        Dim Ip2Ok As Boolean = Me.CheckIp(IpList_RangeEnd.Text)

        If Ip1Ok And Not Ip2Ok Then
            IpList_RangeEnd.Text = IpList_RangeBegin.Text
        End If

        Dim CurrenData As DataBaseAccessDeclerations.TIpListData
        ' A new entry is passed with DataNumber 0. IpType 1 puts it in the list that
        ' IpList_WhitelistRefersh reads back.
        CurrenData.DataNumber = 0
        CurrenData.IpType = 1
        CurrenData.IpBegin = IpList_RangeBegin.Text
        CurrenData.IpEnd = IIf(Ip2Ok, IpList_RangeEnd.Text, IpList_RangeBegin.Text)
        frm_Main.DataBaseIntern.NetworkAddIp(CurrenData)
        Me.IpList_WhitelistRefersh()
    End Sub

    Private Sub IpList_WhitelistRemoveIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IpList_WhitelistRemoveIp.Click
        ' The view's selected index is used on a freshly read list. This relies on the database
        ' returning entries in the same order as when the view was filled. Nothing is removed
        ' unless exactly one row is selected.
        Dim SelectedIndizies As System.Windows.Forms.ListView.SelectedIndexCollection = IpList_Whitelist.SelectedIndices
        Dim Liste() As DataBaseAccessDeclerations.TIpListData
        frm_Main.DataBaseIntern.NetworkGetIpList(Liste, 1)

        If SelectedIndizies.Count = 1 Then
            ' The entry's DataNumber, not its position, identifies the row to remove.
            Dim DataNumber As Integer = Liste(SelectedIndizies(0)).DataNumber
            frm_Main.DataBaseIntern.NetworkRemoveIp(DataNumber)
        End If

        Me.IpList_WhitelistRefersh()
    End Sub

    ''' <summary>
    ''' Same as the whitelist refresh, but reads type 0 into the blacklist view.
    ''' </summary>
    Private Sub IpList_BlacklistRefersh()
        Dim Liste() As DataBaseAccessDeclerations.TIpListData
        frm_Main.DataBaseIntern.NetworkGetIpList(Liste, 0)

        IpList_Blacklist.Items.Clear()

        If Not Liste Is Nothing Then
            For c As Integer = 0 To Liste.Length - 1
                Dim Listitem As New ListViewItem
                Listitem.Text = Liste(c).IpBegin
                Listitem.SubItems.Add(Liste(c).IpEnd)
                IpList_Blacklist.Items.Add(Listitem)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Same checks as the whitelist add. IpType 0 puts the range in the list that
    ''' IpList_BlacklistRefersh reads back.
    ''' </summary>
    Private Sub IpList_BlacklistAddIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IpList_BlacklistAddIp.Click

        If Not Me.CheckIp(IpList_RangeBegin.Text) Then
            MessageBox.Show("Bitte Ip im richitgen format eingeben. (xxx.xxx.xxx.xxx)")
            Exit Sub
        End If

        Dim Ip1Ok As Boolean = Me.CheckIp(IpList_RangeBegin.Text)
        Dim Ip2Ok As Boolean = Me.CheckIp(IpList_RangeEnd.Text)

        If Ip1Ok And Not Ip2Ok Then
            IpList_RangeEnd.Text = IpList_RangeBegin.Text
        End If

        Dim CurrenData As DataBaseAccessDeclerations.TIpListData
        CurrenData.DataNumber = 0
        CurrenData.IpType = 0
        CurrenData.IpBegin = IpList_RangeBegin.Text
        CurrenData.IpEnd = IIf(Ip2Ok, IpList_RangeEnd.Text, IpList_RangeBegin.Text)

        frm_Main.DataBaseIntern.NetworkAddIp(CurrenData)
        Me.IpList_BlacklistRefersh()
    End Sub

    ''' <summary>
    ''' Same as the whitelist removal, resolved against a fresh type 0 list, so it depends on the
    ''' same ordering rule.
    ''' </summary>
    Private Sub IpList_BlacklistRemoveIp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles IpList_BlacklistRemoveIp.Click
        Dim SelectedIndizies As System.Windows.Forms.ListView.SelectedIndexCollection = IpList_Blacklist.SelectedIndices
        Dim Liste() As DataBaseAccessDeclerations.TIpListData
        frm_Main.DataBaseIntern.NetworkGetIpList(Liste, 0)

        If SelectedIndizies.Count = 1 Then
            Dim DataNumber As Integer = Liste(SelectedIndizies(0)).DataNumber
            frm_Main.DataBaseIntern.NetworkRemoveIp(DataNumber)
        End If

        Me.IpList_BlacklistRefersh()
    End Sub

#End Region

#Region "DeviceConfig"
    ''' <summary>
    ''' Reloads the device list every time the dock is entered, so changes made elsewhere are shown.
    ''' </summary>
    Private Sub dc_DeviceConfig_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dc_DeviceConfig.Enter
        'Daten laden
        Me.Dev_GetListBoxData()
    End Sub

    ''' <summary>
    ''' Lists devices of connection type 1. The serial is the row text and is parsed back as the
    ''' lookup key when a row is selected. The fourth column is "Yes" only for the connection "USB".
    ''' </summary>
    Private Sub Dev_GetListBoxData()
        Dim outputData() As DataBaseAccessDeclerations.myDeviceDataStruct
        frm_Main.DataBaseIntern.GetDeviceInformationByConnectionType(1, outputData)

        Dev_DeviceList.Items.Clear()

        If Not outputData Is Nothing Then
            For c As Integer = 0 To outputData.Length - 1
                Dim Listitem As New ListViewItem
                Listitem.Text = outputData(c).DeviceSerial


                Listitem.SubItems.Add(outputData(c).DeviceName)
                Listitem.SubItems.Add(outputData(c).NetworkAccessName)
                If outputData(c).DeviceConnection = "USB" Then
                    Listitem.SubItems.Add("Yes")
                Else
                    Listitem.SubItems.Add("No")
                End If


                Dev_DeviceList.Items.Add(Listitem)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Column 0 must hold numeric text, because CInt turns it into the serial for the lookup. With
    ''' no single selection, or no stored record, every field resets to unchecked, 0 or empty.
    ''' </summary>
    Private Sub Dev_DeviceList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dev_DeviceList.SelectedIndexChanged
        Dim Serial As Integer
        Dim DatabaseOk As Boolean = False
        Dim outPutData As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim SelectedIndizies As ListView.SelectedIndexCollection = Dev_DeviceList.SelectedIndices

        If SelectedIndizies.Count = 1 Then
            Serial = CInt(Dev_DeviceList.Items(SelectedIndizies(0)).SubItems(0).Text)
            DatabaseOk = frm_Main.DataBaseIntern.GetDeviceInformation_BySerial(Serial, outPutData)
        End If


        If DatabaseOk Then
            Dev_NetworkEnable.Checked = outPutData.NetworkAccess
            Dev_AllowNetworkWrite.Checked = outPutData.NetworkWriteAccess
            Dev_RecivePort.ValueInt = outPutData.NetworkRecivePort
            Dev_SendPort.ValueInt = outPutData.NetworkSendPort
            Dev_EnableReadPassword.Checked = outPutData.NetworkUseReadPassword
            Dev_ReadPassword.Text = outPutData.NetworkReadPassword
            Dev_EnableWritePassword.Checked = outPutData.NetworkUseWritePassword
            Dev_WritePassword.Text = outPutData.NetworkWritePasswort
            Dev_NetworkAccessName.Text = outPutData.NetworkAccessName

        Else
            Dev_NetworkEnable.Checked = False
            Dev_AllowNetworkWrite.Checked = False
            Dev_RecivePort.ValueInt = 0
            Dev_SendPort.ValueInt = 0
            Dev_EnableReadPassword.Checked = False
            Dev_ReadPassword.Text = ""
            Dev_EnableWritePassword.Checked = False
            Dev_WritePassword.Text = ""
            Dev_NetworkAccessName.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored record again and overwrites only its network fields from the controls, so
    ''' all other fields keep their stored values. Rebuilding the list afterwards clears the
    ''' selection.
    ''' </summary>
    Private Sub Dev_AcceptChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Dev_AcceptChanges.Click
        Dim Serial As Integer
        Dim DatabaseOk As Boolean = False
        Dim outPutData As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim SelectedIndizies As ListView.SelectedIndexCollection = Dev_DeviceList.SelectedIndices

        If SelectedIndizies.Count = 1 Then
            Serial = CInt(Dev_DeviceList.Items(SelectedIndizies(0)).SubItems(0).Text)
            DatabaseOk = frm_Main.DataBaseIntern.GetDeviceInformation_BySerial(Serial, outPutData)
        End If

        If DatabaseOk Then
            outPutData.NetworkAccess = Dev_NetworkEnable.Checked
            outPutData.NetworkWriteAccess = Dev_AllowNetworkWrite.Checked
            outPutData.NetworkRecivePort = Dev_RecivePort.ValueInt
            outPutData.NetworkSendPort = Dev_SendPort.ValueInt
            outPutData.NetworkUseReadPassword = Dev_EnableReadPassword.Checked
            outPutData.NetworkReadPassword = Dev_ReadPassword.Text
            outPutData.NetworkUseWritePassword = Dev_EnableWritePassword.Checked
            outPutData.NetworkWritePasswort = Dev_WritePassword.Text
            outPutData.NetworkAccessName = Dev_NetworkAccessName.Text
            frm_Main.DataBaseIntern.UpdateDeviceInformation(outPutData)

            Me.Dev_GetListBoxData()
        End If
    End Sub
#End Region

#Region "NetDevices"
    ''' <summary>
    ''' Entering the dock reloads the list.
    ''' </summary>
    Private Sub dc_NetDevices_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles dc_NetDevices.Enter
        'Daten laden
        Me.NetDev_GetListBoxData()
    End Sub

    ''' <summary>
    ''' Focus also reloads the list, so it is refreshed even when the dock is already entered.
    ''' </summary>
    Private Sub dc_NetDevices_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles dc_NetDevices.GotFocus
        Me.NetDev_GetListBoxData()
    End Sub

    ''' <summary>
    ''' Lists devices of connection type 2. The fourth column is "Yes" only for the connection
    ''' "Network", the value the add handler writes.
    ''' </summary>
    Private Sub NetDev_GetListBoxData()
        Dim outputData() As DataBaseAccessDeclerations.myDeviceDataStruct
        frm_Main.DataBaseIntern.GetDeviceInformationByConnectionType(2, outputData)

        NetDev_DeviceList.Items.Clear()

        If Not outputData Is Nothing Then
            For c As Integer = 0 To outputData.Length - 1
                Dim Listitem As New ListViewItem
                Listitem.Text = outputData(c).DeviceSerial


                Listitem.SubItems.Add(outputData(c).DeviceName)
                Listitem.SubItems.Add(outputData(c).NetworkAccessName)
                If outputData(c).DeviceConnection = "Network" Then
                    Listitem.SubItems.Add("Yes")
                Else
                    Listitem.SubItems.Add("No")
                End If


                NetDev_DeviceList.Items.Add(Listitem)

            Next
        End If

    End Sub

    ''' <summary>
    ''' Works like the device-config selection: column 0 is parsed as the serial, and the fields are
    ''' reset when there is no single selection or stored record.
    ''' </summary>
    Private Sub NetDev_DeviceList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetDev_DeviceList.SelectedIndexChanged
        Dim Serial As Integer
        Dim DatabaseOk As Boolean = False
        Dim outPutData As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim SelectedIndizies As ListView.SelectedIndexCollection = NetDev_DeviceList.SelectedIndices

        If SelectedIndizies.Count = 1 Then
            Serial = CInt(NetDev_DeviceList.Items(SelectedIndizies(0)).SubItems(0).Text)
            DatabaseOk = frm_Main.DataBaseIntern.GetDeviceInformation_BySerial(Serial, outPutData)
        End If


        If DatabaseOk Then
            NetDev_RecivePort.ValueInt = outPutData.NetworkRecivePort
            NetDev_SendPort.ValueInt = outPutData.NetworkSendPort
            NetDev_ReadPassword.Text = outPutData.NetworkReadPassword
            NetDev_WritePassword.Text = outPutData.NetworkWritePasswort
            NetDev_NetAdress.Text = outPutData.DeviceConnectionString


        Else
            NetDev_RecivePort.ValueInt = 0
            NetDev_SendPort.ValueInt = 0
            NetDev_ReadPassword.Text = ""
            NetDev_WritePassword.Text = ""
            NetDev_NetAdress.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes back only the ports, passwords and connection string, keeping the other stored
    ''' fields. Rebuilding the list afterwards clears the selection.
    ''' </summary>
    Private Sub NetDev_AcceptChanges_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetDev_AcceptChanges.Click
        Dim Serial As Integer
        Dim DatabaseOk As Boolean = False
        Dim outPutData As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim SelectedIndizies As ListView.SelectedIndexCollection = NetDev_DeviceList.SelectedIndices

        If SelectedIndizies.Count = 1 Then
            Serial = CInt(NetDev_DeviceList.Items(SelectedIndizies(0)).SubItems(0).Text)
            DatabaseOk = frm_Main.DataBaseIntern.GetDeviceInformation_BySerial(Serial, outPutData)
        End If

        If DatabaseOk Then
            outPutData.NetworkRecivePort = NetDev_RecivePort.ValueInt
            outPutData.NetworkSendPort = NetDev_SendPort.ValueInt
            outPutData.NetworkReadPassword = NetDev_ReadPassword.Text
            outPutData.NetworkWritePasswort = NetDev_WritePassword.Text
            outPutData.DeviceConnectionString = NetDev_NetAdress.Text
            frm_Main.DataBaseIntern.UpdateDeviceInformation(outPutData)

            Me.NetDev_GetListBoxData()
        End If
    End Sub

    ''' <summary>
    ''' Deletes nothing unless exactly one row is selected and its record is found. The window
    ''' parameters are read by the device's DeviceID before the device record is deleted, and then
    ''' deleted themselves, so both are removed together.
    ''' </summary>
    Private Sub NetDev_DeviceDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NetDev_DeviceDelete.Click
        Dim Serial As Integer
        Dim DatabaseOk As Boolean = False
        Dim outPutData As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim SelectedIndizies As ListView.SelectedIndexCollection = NetDev_DeviceList.SelectedIndices

        If SelectedIndizies.Count = 1 Then
            Serial = CInt(NetDev_DeviceList.Items(SelectedIndizies(0)).SubItems(0).Text)
            DatabaseOk = frm_Main.DataBaseIntern.GetDeviceInformation_BySerial(Serial, outPutData)
        End If
        Dim windata As DataBaseAccessDeclerations.myWindowParameterStruct
        If DatabaseOk Then
            frm_Main.DataBaseIntern.GetWindowParamter(outPutData.DeviceID, windata)
            frm_Main.DataBaseIntern.DeleteDeviceInformation(outPutData)

            frm_Main.DataBaseIntern.DeleteWindowParameter(windata)

            Me.NetDev_GetListBoxData()
        End If

    End Sub
#End Region

End Class
