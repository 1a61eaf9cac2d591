Partial Class frm_add_netdevice
    Inherits System.Windows.Forms.Form

    Private WithEvents Serv_DeviceHardware As MivoTix.Label
    Private WithEvents Serv_DeviceHardwareLabel As MivoTix.Label
    Private WithEvents Serv_DeviceOs As MivoTix.Label
    Private WithEvents Serv_DeviceFirmware As MivoTix.Label
    Private WithEvents Serv_DeviceOsLabel As MivoTix.Label
    Private WithEvents Serv_DeviceFirmwareLabel As MivoTix.Label
    Private WithEvents Serv_DeviceAdd As Button
    Private WithEvents dc_ServerSearch As TD.SandDock.DockControl
    Private WithEvents Serv_SubNet1 As MivoTix.TextBox
    Private WithEvents Serv_DeviceTypeLabel As MivoTix.Label
    Private WithEvents Serv_DeviceNameLabel As MivoTix.Label
End Class
