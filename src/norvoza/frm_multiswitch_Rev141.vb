' Declares the state of a Windows Forms form: one public event, a docking container, string and
' struct fields, device and network values, and a thread field; no method bodies run here.
#Region "Imports"
Imports System.Threading
Imports System.IO.Ports

Imports System.Security.Cryptography

Imports MyUSB
#End Region

Partial Public Class frm_multiswitch_Rev141
    Inherits System.Windows.Forms.Form

    Public Event FlashenBeendet As FlashenBeendetEventHandler
    ''' <summary>
    ''' WithEvents lets methods marked Handles DocumentContainer attach automatically whenever this
    ''' field is assigned.
    ''' </summary>
    Friend WithEvents DocumentContainer As TD.SandDock.DocumentContainer

    Private MultiswitchWriteString As String
    Public WindowArrayId As Integer
    Private Sprache As String
    Private Cd_WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct

#Region "HIDDeclerations"
    Private Cd_Devicedata As DataBaseAccessDeclerations.myDeviceDataStruct
    Private Cd_HIDDeviceIndex As Integer
    Private Cd_HIDConnected As Boolean
#End Region

#Region "Network Declerations"
    Private NetworkWriteData As String
#End Region


#Region "Makro Declerations"
    Private mak_MakroThread As Thread
#End Region

#Region "Key Declerations"
#End Region

#Region "Script Declerations"
#End Region

    Private components As System.ComponentModel.IContainer

End Class
