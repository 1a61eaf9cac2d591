' Holds the state of a Windows Forms window for a tube meter device: a HID control, a network
' link, five form timers, translated meter data, alarm and acknowledge flags and a table of
' message texts. The constructor runs the designer setup before anything else. Dispose releases
' the designer container before the base form cleans up. Device data and window parameters are
' read and replaced whole through two properties.
#Region " "
Imports MivoTix.Miscellaneous
Imports MyUSB
Imports System.IO.Ports
Imports MivoTix.Network
Imports TD.SandDock
Imports TD.SandBar
Imports System.ComponentModel
Imports System.Threading
Imports norvoza.DataBaseAccessDeclerations
#End Region

Partial Public Class frm_tubemeter_Rev1
    Inherits System.Windows.Forms.Form

#Region " Declerations "
    Private TubeWriteString As String
    Private TubeReadString As String = ""
    Public WindowArrayId As Integer
    Private Sprache As String
    Private Cd_WindowParameter As myWindowParameterStruct
    Private Cd_Devicedata As myDeviceDataStruct
    Private Cd_HIDDeviceIndex As Integer
    Private Cd_HIDConnected As Boolean
    ''' <summary>
    ''' Created as a field initializer, so it exists before the constructor body and
    ''' InitializeComponent run. WithEvents lets handlers declared with Handles receive its events.
    ''' </summary>
    Private WithEvents Cd_HIDControl As HidControl = New HidControl

#Region " Netzwerk Declerations Cd_Network "

    Private WithEvents Network As NetworkCommunication
    Private NetworkWriteData As String
    Private NetworkWriteFlag As Boolean = False

#End Region

    ''' <summary>
    ''' Windows Forms timers raise Tick on the UI thread, so their handlers can touch controls
    ''' directly. They stay idle until they are enabled or started.
    ''' </summary>
    Private WithEvents ReadTimer As New System.Windows.Forms.Timer
    Private WithEvents LogTimer As New System.Windows.Forms.Timer
    Private WithEvents SoftTimer As New System.Windows.Forms.Timer
    Private WithEvents NotAusTimer As New System.Windows.Forms.Timer
    Private WithEvents XmlWriteTimer As New System.Windows.Forms.Timer
    Private CntAlarmAck As Integer = 0
    Private CntPcOff As Integer = 0

    Dim DockTabLayoutDefault As String = ""
    Private FormLoadVar As Boolean = False
    Private TubeWriteFlag As Boolean = False

#Region "Declerations Tubmeter Hardware"
    Private Cd_TubemeterData As New myTranslationClasses.tubemeter_Rev1
    Private ValidData As Boolean = False
    Private Sound As New MivoTix.Wave
    Private AlarmFlag As Boolean = False
    Private QuittierenFlag As Boolean = False
    Private AlarmPlayFlag As Boolean = False
#End Region

#Region "Multilanguage"

    Private Texts As New MessageStringsTubemeter1

#End Region

#End Region

#Region " Component Designer Variable "
    Private components As System.ComponentModel.IContainer
#End Region

#Region " Public Events "


    Public Event FlashenBeendet As FlashenBeendetEventHandler

#End Region

#Region " Constructor "

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when the designer added no components. A false disposing means
        ' finalizer cleanup, where managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' Runs on both paths so the base form always frees its window handle.
        MyBase.Dispose(disposing)
    End Sub

#End Region

#Region " Windows Designer "

    Friend WithEvents DocumentContainer As TD.SandDock.DocumentContainer

    Private WithEvents MenuBar1 As TD.SandBar.MenuBar
    Private WithEvents mnu_tubemeter As TD.SandBar.MenuBarItem
    Private WithEvents dc_trace As TD.SandDock.DockControl
    Private WithEvents dc_tubemeter As TD.SandDock.DockControl
    Private WithEvents mnu_DisplayDefault As TD.SandBar.MenuButtonItem

    Private WithEvents mnu_flashen As TD.SandBar.MenuButtonItem


    Private WithEvents dc_Alarm As TD.SandDock.DockControl
    Private WithEvents dc_Xml As TD.SandDock.DockControl


#End Region

#Region " Properties "
    Public Property DeviceData() As myDeviceDataStruct
        Get
            Return Cd_Devicedata
        End Get
        Set(ByVal Value As myDeviceDataStruct)

            Cd_Devicedata = Value
        End Set
    End Property

    Public Property WindowParameter() As myWindowParameterStruct
        Get
            Return Cd_WindowParameter
        End Get
        Set(ByVal Value As myWindowParameterStruct)
            Cd_WindowParameter = Value
        End Set
    End Property
#End Region

End Class
