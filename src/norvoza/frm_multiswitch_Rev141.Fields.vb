' Holds the state and designer controls of a partial Windows Forms class for a multiswitch device
' window. An HID control, a network communication object and three timers are declared WithEvents,
' so methods with Handles clauses can receive their events. Beside them sit boolean flags for
' reading and writing, a multiswitch data object, a macro list and two per-slot arrays. The
' constructor builds the controls through InitializeComponent, and Dispose releases the components
' container before handing off to the base form. Two properties give callers access to device data
' and window parameters.
Imports RDLC_Printing
Imports MyUSB
Imports MivoTix
Imports MivoTix.ADODB
Imports MivoTix.Network
Imports myTranslationClasses
Imports norvoza.MyRessource
Imports System.ComponentModel
Partial Public Class frm_multiswitch_Rev141
    Inherits Form

    ''' <summary>
    ''' Public and set to an empty string, so callers that read it before any data arrives get ""
    ''' rather than Nothing.
    ''' </summary>
    Public MultiswitchReadString As String = ""
    Private WithEvents Cd_HIDControl As New HidControl
    ''' <summary>
    ''' Starts False, as do the other flags here, so no read or write is marked as pending when the
    ''' form is created.
    ''' </summary>
    Private ReadLock As Boolean = False
    Private NetworkWriteFlag As Boolean = False
    Private WithEvents Network As NetworkCommunication
    Private WithEvents ReadTimer As New Timer
    Private WithEvents LogTimer As New Timer
    Private WithEvents SoftTimer As New Timer

    Private DockTabLayoutDefault As String = ""
    Private FormLoadVar As Boolean = False
    Private MultiswitchWriteFlag As Boolean = False
    Private Cd_MultiswitchData As New multiswitch_Rev141
    Private mak_MakroList As New ArrayList
    ''' <summary>
    ''' In Visual Basic the 8 is the upper index, not the length, so this holds nine flags, indices
    ''' 0 through 8.
    ''' </summary>
    Private Tasten(8) As Boolean
    Private WithEvents KeyEventObject As New KeyEvent

    ''' <summary>
    ''' Getter and setter pass the value straight through to Cd_Devicedata with no checks, so
    ''' whatever a caller assigns is what the form later reads.
    ''' </summary>
    Public Property DeviceData() As DataBaseAccessDeclerations.myDeviceDataStruct
        Set(ByVal value As DataBaseAccessDeclerations.myDeviceDataStruct)
            Cd_Devicedata = value
        End Set
        Get
            Return Cd_Devicedata
        End Get
    End Property
    ''' <summary>
    ''' Plain pass-through to Cd_WindowParameter, the same as DeviceData.
    ''' </summary>
    Public Property WindowParameter() As DataBaseAccessDeclerations.myWindowParameterStruct
        Set(ByVal value As DataBaseAccessDeclerations.myWindowParameterStruct)
            Cd_WindowParameter = value
        End Set
        Get
            Return Cd_WindowParameter
        End Get
    End Property

    Private Texts As New MessageStringsMultiswitch141

    ''' <summary>
    ''' Nine thread slots, indices 0 to 8, the same bound as Tasten, so one index can address both
    ''' arrays.
    ''' </summary>
    Private ScriptAbort(8) As System.Threading.Thread

#Region " Vom Windows Form Designer generierter Code "

    ''' <summary>
    ''' MyBase.New runs first so the Form base is set up before InitializeComponent creates and
    ''' attaches the controls.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()


    End Sub

    ''' <summary>
    ''' The components container is released only when disposing is True, meaning an explicit
    ''' Dispose call, and only if it is not Nothing. The base Dispose runs in every case.
    ''' </summary>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    Private WithEvents MenuBar1 As TD.SandBar.MenuBar
    Private WithEvents mnu_DisplayDefault As TD.SandBar.MenuButtonItem
    Private WithEvents mnu_multiswitch As TD.SandBar.MenuBarItem
    Private WithEvents dc_Settings As TD.SandDock.DockControl
    Private WithEvents set_GroupAbout As System.Windows.Forms.GroupBox
    Private WithEvents set_Flash As MivoTix.Label
    Private WithEvents set_FlashLabel As MivoTix.Label
    Private WithEvents set_Date As MivoTix.Label
    Private WithEvents set_DateLabel As MivoTix.Label
    Private WithEvents set_Serial As MivoTix.Label
    Private WithEvents set_SerialLabel As MivoTix.Label
    Private WithEvents set_Hardware As MivoTix.Label
    Private WithEvents set_HardwareLabel As MivoTix.Label
    Private WithEvents set_Os As MivoTix.Label
    Private WithEvents set_OsLabel As MivoTix.Label
    Private WithEvents set_Firmware As MivoTix.Label
    Private WithEvents set_FirmwareLabel As MivoTix.Label
    Private WithEvents set_Jumper As System.Windows.Forms.GroupBox
    Private WithEvents set_J1Text As MivoTix.Label
    Private WithEvents set_J2Text As MivoTix.Label
    Private WithEvents set_J3Text As MivoTix.Label
    Private WithEvents set_J4Text As MivoTix.Label
    Private WithEvents set_J5Text As MivoTix.Label
    Private WithEvents mnu_MultiswitchSaveData As TD.SandBar.MenuButtonItem
    Private WithEvents dc_Script As TD.SandDock.DockControl
    Private WithEvents set_GroupUsb As System.Windows.Forms.GroupBox
    Private WithEvents set_J1 As MivoTix.Label
    Private WithEvents set_J2 As MivoTix.Label
    Private WithEvents set_J3 As MivoTix.Label
    Private WithEvents set_J4 As MivoTix.Label
    Private WithEvents set_J5 As MivoTix.Label
    Private WithEvents mnu_flash As TD.SandBar.MenuButtonItem
    Private WithEvents dc_Out As TD.SandDock.DockControl
    Private WithEvents set_UsbReadSpeedLabel As MivoTix.Label
    Private WithEvents set_UsbReadSpeed As MivoTix.TextBox
    Private WithEvents dc_key As TD.SandDock.DockControl
    Private WithEvents dc_Macro As TD.SandDock.DockControl
    Private WithEvents led_PwmGroup As System.Windows.Forms.GroupBox
    Private WithEvents led_GroupBit As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' The output bit buttons run from led_Out8 down to led_Out1, so the digit in each name, not
    ''' its place in this list, identifies the output.
    ''' </summary>
    Private WithEvents led_Out8 As MivoTix.BitButton
    Private WithEvents led_Out7 As MivoTix.BitButton
    Private WithEvents led_Out6 As MivoTix.BitButton
    Private WithEvents led_Out5 As MivoTix.BitButton
    Private WithEvents led_Out4 As MivoTix.BitButton
    Private WithEvents led_Out3 As MivoTix.BitButton
    Private WithEvents led_Out2 As MivoTix.BitButton
    Private WithEvents led_Out1 As MivoTix.BitButton
    Private WithEvents led_Pwm8 As MivoTix.TextBox
    Private WithEvents led_Pwm7 As MivoTix.TextBox
    Private WithEvents led_Pwm6 As MivoTix.TextBox
    Private WithEvents led_Pwm5 As MivoTix.TextBox
    Private WithEvents led_Pwm4 As MivoTix.TextBox

#End Region


End Class
