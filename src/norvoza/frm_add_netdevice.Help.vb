' Opens context help when F1 is pressed on the network device form, choosing a topic anchor in
' frm_Main.HelpFile from whichever of the four docked user controls is active.
Imports System.Data.OleDb
Imports System.IO ' Muss eingebunden werden, um Dateizugriffe zu realisieren.
Imports System.net.dns
Imports AquaEmuClass
Imports clNetworkLib

Partial Public Class frm_add_netdevice
  Inherits System.Windows.Forms.Form

#Region "UserControls"

#Region "Method: dc_DeviceConfig"

#End Region

#Region "Method: dc_IpList"

#End Region

#Region "Method: dc_NetDevices"

#End Region

#Region "Method: dc_ServerSearch"

#End Region

#End Region

#Region "Method: frm_add_netdevice_KeyDown"

  Private Sub frm_add_netdevice_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
    If e.KeyCode = Keys.F1 Then

      ' ActiveControl is compared by reference with each user control in turn. If focus is on
      ' anything else, no branch matches and F1 does nothing.
      If Me.ActiveControl Is dc_DeviceConfig Then
        Help.ShowHelp(Me, frm_Main.HelpFile, "html\network.htm#ServerConfig")
      ElseIf Me.ActiveControl Is dc_ServerSearch Then
        Help.ShowHelp(Me, frm_Main.HelpFile, "html\network.htm#ServerSearch")
      ElseIf Me.ActiveControl Is dc_NetDevices Then
        Help.ShowHelp(Me, frm_Main.HelpFile, "html\network.htm#NetworkDevices")
      ElseIf Me.ActiveControl Is dc_IpList Then
        Help.ShowHelp(Me, frm_Main.HelpFile, "html\network.htm#EditBlacklistWhitelist")
      End If

    End If
  End Sub

#End Region

End Class
