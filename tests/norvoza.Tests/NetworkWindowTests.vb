Imports norvoza

''' <summary>
''' Each test starts the program afresh through Open and closes the main window in its Finally
''' block, so that the next test's Prepare can reset the Shared state and start again on new files.
''' </summary>
Public Class NetworkWindowTests
    ''' <summary>
    ''' Both windows are set by Open, so every test calls Open before it touches them.
    ''' </summary>
    Private main As frm_Main
    Private net As frm_add_netdevice

    ''' <summary>Starts the program and opens the network window from its menu.</summary>
    Private Sub Open()
        ' Prepare must run before Start, because the program reads the new databases and the
        ' device folder while it starts.
        ProgramFiles.Prepare()
        main = MainWindowTests.Start()
        Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_FindNetworkDevice"))
        ' Single fails the test if the menu opened no network window or more than one.
        net = main.MdiChildren.OfType(Of frm_add_netdevice).Single()
    End Sub

    ''' <summary>
    ''' Each row becomes the texts of its subitems joined by single spaces, so an empty column
    ''' leaves two spaces, as in "4343 attic  No".
    ''' </summary>
    Private Function Rows(ByVal list As String) As String()
        Return Find(Of ListView)(net, list).Items.Cast(Of ListViewItem).Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text))).ToArray()
    End Function

    ''' <summary>
    ''' The assertion fails the test as soon as the device is missing, so callers never get an
    ''' unfilled structure back.
    ''' </summary>
    Private Shared Function Record(ByVal product As String, ByVal serial As String) As DataBaseAccessDeclerations.myDeviceDataStruct
        Dim data As DataBaseAccessDeclerations.myDeviceDataStruct
        Assert.True(frm_Main.DataBaseIntern.GetDeviceInformation_ByName(product, serial, data))
        Return data
    End Function

    <Fact>
    Public Sub ServerSearchOnLoopbackFindsASharedDeviceWhichIsAddedAndOpenedAsNetworkWindow()
        ' The server of a second instance sharing its tubemeter (as that device window serves it). Here it
        ' shares this process's thread pool, which the 254 answered connections would otherwise starve.
        Threading.ThreadPool.SetMinThreads(100, 100)
        Dim other As New MivoTix.Network.NetworkCommunication(47902, 47901, True, True)
        other.HeaderData = New MivoTix.Network.XmlProtocol.HeaderData With {.ProductName = "tubemeter Revision 1", .DeviceName = "tubemeter Revision 1",
            .DeviceSerial = 4242, .DeviceAccessName = "cellar", .ServerName = "localhost", .ServerRecivePort = 47901, .ServerSendPort = 47902,
            .DeviceFirmware = 105, .DeviceOS = 100, .DeviceHardware = 102}
        Open()
        Try
            ' Each entry is "box:value", split at the colon; subnets 127, 0 and 0 keep the search
            ' on loopback addresses.
            For Each box As String In {"Serv_SubNet1:127", "Serv_SubNet2:0", "Serv_SubNet3:0", "Serv_RecivePort:47901", "Serv_SendPort:47903"}
                Find(Of MivoTix.TextBox)(net, box.Split(":"c)(0)).ValueInt = CInt(box.Split(":"c)(1))
            Next
            Find(Of Button)(net, "Serv_StartServerSearch").PerformClick()
            ' The start button stays disabled while the search runs, so its re-enabling marks the
            ' end; the wait allows up to 30 seconds.
            Assert.True(PumpUntil(Function() Find(Of Button)(net, "Serv_StartServerSearch").Enabled, 30))
            Dim found As ListViewItem = Find(Of ListView)(net, "Serv_ServerList").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "127.0.0.1")
            Assert.Equal("localhost", found.SubItems(1).Text)

            found.Selected = True
            ' Selecting the row asks the server for its header, so the message loop is pumped
            ' until the device type arrives.
            Assert.True(PumpUntil(Function() Find(Of Control)(net, "Serv_DeviceType").Text = "tubemeter Revision 1"))
            ' The header numbers are shown divided by 100 with two decimals, e.g. firmware 105
            ' becomes 1.05. ToString uses the current culture, so the decimal separator matches
            ' the window's.
            Assert.Equal({(1.05).ToString("F2"), (1.02).ToString("F2"), (1).ToString("F2")},
                         {"Serv_DeviceFirmware", "Serv_DeviceHardware", "Serv_DeviceOs"}.Select(Function(n) Find(Of Control)(net, n).Text))

            Find(Of Button)(net, "Serv_DeviceAdd").PerformClick()
            Dim added As DataBaseAccessDeclerations.myDeviceDataStruct = Record("tubemeter Revision 1", "4242")
            ' The new record keeps device type 2 and connection "Network", with the server name as
            ' its address, the receive port and the access name.
            Assert.Equal({"2", "Network", "localhost", "47901", "cellar"},
                         {CStr(added.DeviceType), added.DeviceConnection, added.DeviceConnectionString, CStr(added.NetworkRecivePort), added.NetworkAccessName})

            ' The next rescan reaches the server and opens the device as a network window.
            Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_FindUsbDevice"))
            ' The sample devices include tubemeter 2002, so its local window and the new network
            ' window make two.
            Assert.Equal(2, main.MdiChildren.OfType(Of frm_tubemeter_Rev1).Count())
            Dim bar As TD.SandBar.ToolBar = main.Controls.OfType(Of TD.SandBar.ToolBar)().Single()
            ' The toolbar entry joins the product name, "Net:" and the access name.
            Assert.Contains("tubemeter Revision 1 Net: cellar", Enumerable.Range(0, bar.Items.Count).Select(Function(k) bar.Items(k).Text))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub LocalDeviceSharingIsSavedAndTheDeviceIsServedAfterTheRescan()
        Open()
        Try
            Member(Of TD.SandDock.DockControl)(net, "dc_DeviceConfig").Activate()
            ' The first column is the serial; sorting makes the check independent of list order.
            Assert.Equal({"1001", "2002", "2345", "3003"}, Rows("Dev_DeviceList").Select(Function(r) r.Split(" "c)(0)).OrderBy(Function(s) s))
            Dim tubemeter As ListViewItem = Find(Of ListView)(net, "Dev_DeviceList").Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "2002")
            tubemeter.Selected = True
            ' Sharing starts off, so the saved values below come from this edit alone.
            Assert.False(Find(Of MivoTix.BitButton)(net, "Dev_NetworkEnable").Checked)

            Find(Of MivoTix.BitButton)(net, "Dev_NetworkEnable").Checked = True
            Find(Of MivoTix.TextBox)(net, "Dev_RecivePort").ValueInt = 47911
            Find(Of MivoTix.TextBox)(net, "Dev_NetworkAccessName").Text = "cellar"
            Find(Of Button)(net, "Dev_AcceptChanges").PerformClick()
            Dim saved As DataBaseAccessDeclerations.myDeviceDataStruct = Record("tubemeter Revision 1", "2002")
            Assert.Equal({"True", "47911", "cellar"}, {CStr(saved.NetworkAccess), CStr(saved.NetworkRecivePort), saved.NetworkAccessName})
            ' The row now shows the access name and "Yes" for sharing.
            Assert.Contains("2002 tubemeter Revision 1 cellar Yes", Rows("Dev_DeviceList"))

            Click(Member(Of TD.SandBar.MenuButtonItem)(main, "mnu_FindUsbDevice"))
            Using client As New Net.Sockets.TcpClient
                ' Connect throws if nothing listens on 47911, so the test fails unless the rescan
                ' started serving the device.
                client.Connect("127.0.0.1", 47911)
            End Using
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub RemoteDevicesAreListedEditedAndDeleted()
        Open()
        Try
            ' The device is written straight to the database, together with a window parameter, so
            ' the delete below can be shown to remove both.
            frm_Main.DataBaseIntern.AddDeviceInformation(New DataBaseAccessDeclerations.myDeviceDataStruct With {.ProductName = "multiswitch Revision 141",
                .DeviceSerial = "4343", .DeviceName = "attic", .DeviceConnection = "no connection", .DeviceConnectionString = "localhost",
                .NetworkRecivePort = 47921, .DeviceReadTimer = 1, .DeviceLoggingTimer = 5, .DeviceType = 2})
            ' The database assigns the ID, so it is read back to address the window parameter.
            Dim id As Integer = Record("multiswitch Revision 141", "4343").DeviceID
            frm_Main.DataBaseIntern.AddWindowParameter(New DataBaseAccessDeclerations.myWindowParameterStruct With {.DeviceID = id, .Status = 1})

            Member(Of TD.SandDock.DockControl)(net, "dc_NetDevices").Activate()
            Assert.Equal({"4343 attic  No"}, Rows("NetDev_DeviceList"))
            Find(Of ListView)(net, "NetDev_DeviceList").Items(0).Selected = True
            ' Selecting the row fills the edit boxes from the record.
            Assert.Equal({"localhost", "47921"}, {Find(Of Control)(net, "NetDev_NetAdress").Text, Find(Of Control)(net, "NetDev_RecivePort").Text})

            Find(Of MivoTix.TextBox)(net, "NetDev_NetAdress").Text = "127.0.0.1"
            Find(Of MivoTix.TextBox)(net, "NetDev_RecivePort").ValueInt = 47922
            Find(Of Button)(net, "NetDev_AcceptChanges").PerformClick()
            Dim edited As DataBaseAccessDeclerations.myDeviceDataStruct = Record("multiswitch Revision 141", "4343")
            Assert.Equal({"127.0.0.1", "47922"}, {edited.DeviceConnectionString, CStr(edited.NetworkRecivePort)})

            ' The row is selected again, because accepting the changes refreshed the list.
            Find(Of ListView)(net, "NetDev_DeviceList").Items(0).Selected = True
            Find(Of Button)(net, "NetDev_DeviceDelete").PerformClick()
            Dim gone As DataBaseAccessDeclerations.myDeviceDataStruct
            Assert.False(frm_Main.DataBaseIntern.GetDeviceInformation_ByName("multiswitch Revision 141", "4343", gone))
            ' Deleting the device also removes its window parameter.
            Assert.False(frm_Main.DataBaseIntern.GetWindowParamter(id, New DataBaseAccessDeclerations.myWindowParameterStruct))
            Assert.Empty(Rows("NetDev_DeviceList"))
        Finally
            main.Close()
        End Try
    End Sub

    <Fact>
    Public Sub IpWhiteAndBlackListsAddAndRemoveRangesAndRejectAnInvalidAddress()
        Open()
        Try
            Member(Of TD.SandDock.DockControl)(net, "dc_IpList").Activate()
            For Each kind As String In {"Whitelist", "Blacklist"}
                Find(Of MivoTix.TextBox)(net, "IpList_RangeBegin").Text = "10.0.0.1"
                ' The invalid end is not confirmed with Enter, so the box stays locked as the user's typing leaves it.
                Type(net, "IpList_RangeEnd", If(kind = "Whitelist", "10.0.0.9", "none"), enter:=kind = "Whitelist")
                Find(Of Button)(net, "IpList_" & kind & "AddIp").PerformClick()
                Assert.Equal({If(kind = "Whitelist", "10.0.0.1 10.0.0.9", "10.0.0.1 10.0.0.1")}, Rows("IpList_" & kind))
            Next
            Dim lists() As DataBaseAccessDeclerations.TIpListData = Nothing
            frm_Main.DataBaseIntern.NetworkGetIpList(lists, 0)
            Assert.Equal("10.0.0.1", lists.Single().IpEnd)

            For Each kind As String In {"Whitelist", "Blacklist"}
                Find(Of ListView)(net, "IpList_" & kind).Items(0).Selected = True
                Find(Of Button)(net, "IpList_" & kind & "RemoveIp").PerformClick()
                Assert.Empty(Rows("IpList_" & kind))
            Next

            ' The last part, 256, is out of range for an address.
            Find(Of MivoTix.TextBox)(net, "IpList_RangeBegin").Text = "10.0.0.256"
            ' A timer closes the message box that the click shows modally, and the form is
            ' returned so its text can be checked.
            Dim message As Form = CloseDialog(Sub() Find(Of Button)(net, "IpList_WhitelistAddIp").PerformClick(), Function(f) f.GetType().Name = "MessageBoxForm")
            Assert.Equal("Bitte Ip im richitgen format eingeben. (xxx.xxx.xxx.xxx)", Member(Of String)(message, "msgbox_text"))
            ' The rejected address left the whitelist empty.
            Assert.Empty(Rows("IpList_Whitelist"))
        Finally
            main.Close()
        End Try
    End Sub
End Class
