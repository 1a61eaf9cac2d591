' Declares the private controls of a Windows Forms form as fields, each bound with WithEvents so
' that any method of the class carrying a matching Handles clause receives that control's events.
' The fields are Nothing until assigned, so touching one before assignment throws a
' NullReferenceException. Assigning a new control to a field moves that event wiring from the old
' control to the new one. Name prefixes sort the fields into sets that pair a label with an input
' control.
Partial Public Class frm_add_netdevice
    Inherits System.Windows.Forms.Form


#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' One of six Button fields; each gets its own Click wiring through its own WithEvents field.
    ''' </summary>
    Private WithEvents IpList_WhitelistRemoveIp As System.Windows.Forms.Button
    Private WithEvents IpList_WhitelistAddIp As System.Windows.Forms.Button
    ''' <summary>
    ''' One of four separate ListView fields, so items added to this list do not appear in the other
    ''' three.
    ''' </summary>
    Private WithEvents IpList_Whitelist As System.Windows.Forms.ListView
    Private WithEvents IpList_GroupAdressRange As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The MivoTix.TextBox and MivoTix.Label types differ from the standard Windows Forms TextBox
    ''' and Label, so a Handles clause on these fields must name events that the MivoTix types
    ''' declare.
    ''' </summary>
    Private WithEvents IpList_RangeEnd As MivoTix.TextBox
    Private WithEvents IpList_RangeEndLabel As MivoTix.Label
    Private WithEvents IpList_RangeBegin As MivoTix.TextBox
    Private WithEvents IpList_RangeBeginLabel As MivoTix.Label
    Private WithEvents IpListRangeLabel As MivoTix.Label
    Private WithEvents Serv_GroupFoundDevices As System.Windows.Forms.GroupBox
    Private WithEvents Serv_GroupServerSearch As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' This is the only ProgressBar field, so it is the only control here that can show progress.
    ''' </summary>
    Private WithEvents Serv_FindServerProgressBar As System.Windows.Forms.ProgressBar
    Private WithEvents Serv_ServerList As System.Windows.Forms.ListView
    Private WithEvents Serv_ActiveSearchThreads As MivoTix.TextBox
    Private WithEvents Serv_MaxRespondTime As MivoTix.TextBox
    Private WithEvents Serv_IpRangeLabel As MivoTix.Label
    Private WithEvents Serv_ActiveSearchThreadsLabel As MivoTix.Label
    Private WithEvents Serv_MaxRespondTimeLabel As MivoTix.Label
    Private WithEvents Serv_StartServerSearch As System.Windows.Forms.Button
    ''' <summary>
    ''' This is the class's only ListBox; the other list-style fields are all ListView.
    ''' </summary>
    Private WithEvents Serv_RequestListBox As System.Windows.Forms.ListBox
    Private WithEvents Serv_RecivePortLabel As MivoTix.Label
    Private WithEvents Serv_RecivePort As MivoTix.TextBox
    Private WithEvents Serv_SendPortLabel As MivoTix.Label
    Private WithEvents Serv_SendPort As MivoTix.TextBox
    Private WithEvents Dev_GroupNetworkConfig As System.Windows.Forms.GroupBox
    Private WithEvents Dev_SendPort As MivoTix.TextBox
    Private WithEvents Dev_SendPortLabel As MivoTix.Label
    Private WithEvents Dev_RecivePort As MivoTix.TextBox
    Private WithEvents Dev_RecivePortLabel As MivoTix.Label
    Private WithEvents Dev_EnableWritePasswordLabel As MivoTix.Label
    ''' <summary>
    ''' This is one of four MivoTix.BitButton fields; their events come from that type and not from
    ''' the standard Button.
    ''' </summary>
    Private WithEvents Dev_EnableWritePassword As MivoTix.BitButton
    Private WithEvents Dev_WritePassword As MivoTix.TextBox
    Private WithEvents Dev_WritePasswordLabel As MivoTix.Label
    Private WithEvents Dev_EnableReadPasswordLabel As MivoTix.Label
    Private WithEvents Dev_EnableReadPassword As MivoTix.BitButton
    Private WithEvents Dev_ReadPassword As MivoTix.TextBox
    Private WithEvents Dev_ReadPasswordLabel As MivoTix.Label
    Private WithEvents Dev_AllowNetworkWriteLabel As MivoTix.Label
    Private WithEvents Dev_AllowNetworkWrite As MivoTix.BitButton
    Private WithEvents Dev_NetworkAccessName As MivoTix.TextBox
    Private WithEvents Dev_NetworkAccessNameLabel As MivoTix.Label
    Private WithEvents Dev_AcceptChanges As System.Windows.Forms.Button
    Private WithEvents Dev_NetworkEnableLabel As MivoTix.Label
    Private WithEvents Dev_NetworkEnable As MivoTix.BitButton
    Private WithEvents Dev_DeviceList As System.Windows.Forms.ListView
    ''' <summary>
    ''' This is the only field typed from TD.SandDock; every other field is a System.Windows.Forms
    ''' or MivoTix control.
    ''' </summary>
    Private WithEvents dc_NetDevices As TD.SandDock.DockControl
    Private WithEvents NetDev_GroupConfig As System.Windows.Forms.GroupBox
    Private WithEvents NetDev_DeviceList As System.Windows.Forms.ListView
    Private WithEvents NetDev_SendPort As MivoTix.TextBox
    Private WithEvents NetDev_SendPortLabel As MivoTix.Label
    Private WithEvents NetDev_RecivePort As MivoTix.TextBox
    Private WithEvents NetDev_RecivePortLabel As MivoTix.Label
    Private WithEvents NetDev_NetAdress As MivoTix.TextBox
    Private WithEvents NetDev_NetAdressLabel As MivoTix.Label
    Private WithEvents NetDev_WritePassword As MivoTix.TextBox
    Private WithEvents NetDev_WritePasswordLabel As MivoTix.Label
    Private WithEvents NetDev_ReadPassword As MivoTix.TextBox
    Private WithEvents NetDev_ReadPasswordLabel As MivoTix.Label
    Private WithEvents NetDev_AcceptChanges As System.Windows.Forms.Button
    Private WithEvents NetDev_DeviceDelete As System.Windows.Forms.Button
    Private WithEvents Serv_IpLabel As MivoTix.Label
    Private WithEvents Serv_Ip As MivoTix.Label
    Private WithEvents Serv_DeviceName As MivoTix.Label
    ''' <summary>
    ''' Like every field above, this one is Private, so only this class and its other partial parts
    ''' can reach the control.
    ''' </summary>
    Private WithEvents Serv_DeviceType As MivoTix.Label
#End Region

End Class
