Partial Class frm_add_netdevice
    Inherits System.Windows.Forms.Form

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Serv_SubNet4 As MivoTix.Label
    Friend WithEvents Serv_SubNet2 As MivoTix.TextBox
    Friend WithEvents Serv_SubNet3 As MivoTix.TextBox
    Friend WithEvents Serv_SubNetPoint1 As MivoTix.Label
    Friend WithEvents Serv_SubNetPoint2 As MivoTix.Label
    Friend WithEvents Serv_SubNetPoint3 As MivoTix.Label
    Private WithEvents Server As MivoTix.Network.ServerClass
    Private WithEvents Scanner As MivoTix.Network.ServerScanner
    Friend WithEvents NetworkName As System.Windows.Forms.ColumnHeader
    Friend WithEvents BlacklistBeginIp As System.Windows.Forms.ColumnHeader
    Friend WithEvents BlacklistEndIp As System.Windows.Forms.ColumnHeader
    Friend WithEvents WhitelistBeginIp As System.Windows.Forms.ColumnHeader
    Friend WithEvents WhitelistEndIp As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeviceName As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerList_IP As System.Windows.Forms.ColumnHeader
    Friend WithEvents ServerList_Hostname As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeviceSerial As System.Windows.Forms.ColumnHeader
    Friend WithEvents NetDeviceSerial As System.Windows.Forms.ColumnHeader
    Friend WithEvents NetDeviceName As System.Windows.Forms.ColumnHeader
    Friend WithEvents NetDeviceNetworkName As System.Windows.Forms.ColumnHeader
    Friend WithEvents NetDeviceConnection As System.Windows.Forms.ColumnHeader
    Friend WithEvents DeviceConnection As System.Windows.Forms.ColumnHeader
    Private WithEvents dc_DeviceConfig As TD.SandDock.DockControl
    Private WithEvents DocumentContainer As TD.SandDock.DocumentContainer
    Private WithEvents dc_IpList As TD.SandDock.DockControl
    Private WithEvents IpList_GroupBlacklist As System.Windows.Forms.GroupBox
    Private WithEvents IpList_GroupWhitelist As System.Windows.Forms.GroupBox
    Private WithEvents IpList_BlacklistRemoveIp As System.Windows.Forms.Button
    Private WithEvents IpList_BlacklistAddIp As System.Windows.Forms.Button
    Private WithEvents IpList_Blacklist As System.Windows.Forms.ListView
    Private Client As New MivoTix.Network.ClientClass
    Private DeviceInformationList As New ArrayList
    Private Sprache As String
End Class
