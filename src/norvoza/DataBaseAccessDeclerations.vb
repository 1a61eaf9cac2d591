' Holds declarations that other code shares: string and integer constants for product names,
' connection kinds and window states, a Byte enum of multiswitch commands, and plain data holders
' for IP ranges, devices, windows, log samples, profiles and macros. None of the members call each
' other. The constants are shared and need no instance, NullDatum is read through an object of
' this class, and the nested types are reached by qualified names such as
' DataBaseAccessDeclerations.myDeviceDataStruct.
Imports System.Data.OleDb
Imports System.Windows.Forms


Public Class DataBaseAccessDeclerations
  ''' <summary>
  ''' An instance field, not a Const, so each object of this class gets its own copy, set when that
  ''' object is created.
  ''' </summary>
  Public NullDatum As Date = CDate("#1/1/1980 00:00:00#")

  ''' <summary>
  ''' A value type, so assigning or passing it ByVal copies all four fields; IpBegin and IpEnd start
  ''' as Nothing until set.
  ''' </summary>
  Public Structure TIpListData
    Dim DataNumber As Integer
    Dim IpType As Integer
    Dim IpBegin As String
    Dim IpEnd As String
  End Structure

#Region "Productnames"

  ''' <summary>
  ''' Const strings are shared by the class and are compiled into the code that uses them, so a
  ''' changed value only reaches that code once it is rebuilt.
  ''' </summary>
  Public Const aquaero_Rev3 As String = "aquaero Revision 3"
  Public Const aquaero_Rev4 As String = "aquaero Revision 4"
  Public Const multiswitch_Rev141 As String = "multiswitch Revision 141"
  Public Const tubemeter_Rev1 As String = "tubemeter Revision 1"
  Public Const turboplex_Rev1 As String = "turboplex Revision 1"

#End Region

#Region "Multiswitch commands"

  ''' <summary>
  ''' Each member takes its value from a multiswitch_Rev141 TransferTypeRegister constant, which
  ''' must be a compile-time constant in the range 0 to 255 to fit the Byte base type; changing that
  ''' register value changes the command too.
  ''' </summary>
  Public Enum MultiswitchDValueCommands As Byte
    ReadKeyDataAck = myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.BUTTON_ACK
    SetMultiswitchDataRegister = myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.OUTPUT
  End Enum

#End Region

#Region "Connection Type"

  Public Const USB_Connected As String = "USB"
  Public Const Network_Connected As String = "Network"
  Public Const no_connection As String = "no connection"

#End Region

#Region "Windowstata"

  ''' <summary>
  ''' The values start at 1, so an Integer left at its default of 0 matches none of these states.
  ''' </summary>
  Public Const Window_Normal As Integer = 1
  Public Const Window_Minimized As Integer = 2
  Public Const Window_Maximized As Integer = 3

#End Region

#Region "aquaero"

#Region "Originaldecleration"

#Region "Aquaero Datatable"
  ''' <summary>
  ''' Each array is declared by its upper bound and VB arrays start at 0, so FanRpm(4) has five
  ''' slots (0 to 4) and SensorTemperature(6) has seven.
  ''' </summary>
  Public Class myAquaero4LogData
    Public Zeit As DateTime
    Public DeviceId As Integer

    Public FanRpm(4) As Integer
    Public FanPower(4) As Double

    Public SensorTemperature(6) As Double
    Public LedPower(2) As Double

    Public Class aquastream
      Public Voltage As Double
      Public Current As Double
      Public frequence As Integer
    End Class

    ''' <summary>
    ''' All three slots start as Nothing; reading Voltage or Current from a slot before an object is
    ''' stored there throws a NullReferenceException.
    ''' </summary>
    Public AquastreamData(2) As aquastream
    Public Flow(2) As Double
    ''' <summary>
    ''' Fills only slots 1 and 2, so slot 0 stays Nothing; calling it again replaces both with new
    ''' objects whose values are zero.
    ''' </summary>
    Public Sub NewData()
      AquastreamData(1) = New aquastream()
      AquastreamData(2) = New aquastream()
    End Sub
    Public TubmeterLevel As Integer
    Public TubemeterWave As Integer
    Public Powersensor(2) As Integer
    Public RelaisStatus As Byte
    Public AlarmStatus As Integer
  End Class

  ''' <summary>
  ''' Zeit stays DateTime.MinValue and each level stays 0 until the caller sets them.
  ''' </summary>
  Public Class myTubemeterRev1LogData

    Public Zeit As DateTime
    Public DeviceId As Integer

    Public Level As Integer
    Public LevelAvg As Integer
    Public LevelMm As Integer
    Public LevelWave As Integer
    Public RawLevel As Integer
  End Class
#End Region

#Region "Profil List"

  ''' <summary>
  ''' The constructor sets all three values, and the properties only read or write the backing
  ''' fields with no checks, so Nothing is accepted as a name or data string.
  ''' </summary>
  Public Class myAquaeroProfilListData
    Private myProfilName As String
    Private myProfilId As Integer
    Private myProfilData As String

    Public Sub New(ByVal ProfilName As String, ByVal ProfilId As Integer, ByVal ProfilData As String)
      myProfilName = ProfilName
      myProfilId = ProfilId
      myProfilData = ProfilData
    End Sub
    Public Property ProfilName() As String
      Get
        Return myProfilName
      End Get
      Set(ByVal value As String)
        myProfilName = value
      End Set
    End Property
    Public Property ProfilId() As Integer
      Get
        Return myProfilId
      End Get
      Set(ByVal value As Integer)
        myProfilId = value
      End Set
    End Property
    Public Property ProfilData() As String
      Get
        Return myProfilData
      End Get
      Set(ByVal value As String)
        myProfilData = value
      End Set
    End Property
  End Class

#End Region

  ''' <summary>
  ''' As a structure it is copied on assignment, so changes made to a copy never reach the original.
  ''' Strings start as Nothing and Booleans start as False.
  ''' </summary>
  Public Structure myDeviceDataStruct
    Dim DeviceID As Integer
    Dim ProductName As String
    Dim DeviceSerial As String
    Dim DeviceName As String
    Dim DeviceHardwareVersion As Integer
    Dim DeviceOSVersion As Integer
    Dim DeviceFirmwareVersion As Integer
    Dim DeviceProfil As Integer
    Dim DeviceLogging As Boolean
    Dim DeviceLoggingTimer As Integer
    Dim DeviceConnection As String
    Dim DeviceConnectionString As String
    Dim DeviceReadTimer As Integer
    Dim DeviceType As Integer

    Dim NetworkSendPort As Integer
    Dim NetworkRecivePort As Integer
    Dim NetworkAccess As Boolean
    Dim NetworkAccessName As String
    Dim NetworkWriteAccess As Boolean
    Dim NetworkUseReadPassword As Boolean
    Dim NetworkUseWritePassword As Boolean
    Dim NetworkReadPassword As String
    Dim NetworkWritePasswort As String

  End Structure

  Public Structure myAquaeroSoftwareData
    Dim XmlSettings As String
  End Structure


  Public Structure myWindowParameterStruct
    Dim WindowID As Integer
    Dim DeviceID As Integer
    Dim Position_X As Integer
    Dim Position_Y As Integer
    Dim Size_X As Integer
    Dim Size_Y As Integer
    Dim DockManager_Layout As String
    Dim DockTab_Layout As String
    Dim Status As Integer
  End Structure
  Public Structure myLanguage
    Dim Sprache As String
    Dim Load As Boolean
  End Structure

#End Region

#Region "multiswitch"

  ''' <summary>
  ''' The eight amplifier and eight LED PWM values are separate named fields rather than arrays, so
  ''' code has to handle each field by name; the three Byte fields hold 0 to 255.
  ''' </summary>
  Public Structure myMultiswitchMakroData
    Dim AmpPwm1 As Integer
    Dim AmpPwm2 As Integer
    Dim AmpPwm3 As Integer
    Dim AmpPwm4 As Integer
    Dim AmpPwm5 As Integer
    Dim AmpPwm6 As Integer
    Dim AmpPwm7 As Integer
    Dim AmpPwm8 As Integer
    Dim LedPwm1 As Integer
    Dim LedPwm2 As Integer
    Dim LedPwm3 As Integer
    Dim LedPwm4 As Integer
    Dim LedPwm5 As Integer
    Dim LedPwm6 As Integer
    Dim LedPwm7 As Integer
    Dim LedPwm8 As Integer
    Dim RelaisStatus As Byte
    Dim LedBitOut As Byte
    Dim AmpBitOut As Byte
    Dim PlayTime As Integer
    Dim MakroId As Integer
    Dim MakroSteps As Integer
  End Structure

  Public Structure myMultiswitchSoftwareData
    Dim ReadData As String
    Dim XmlSettings As String
  End Structure

  ''' <summary>
  ''' Same pattern as the profile entry, with only a name and an id and no checks on either.
  ''' </summary>
  Public Class myMultiswitchMakroList
    Private myMakroName As String
    Private myMakroId As Integer
    Public Sub New(ByVal MakroName As String, ByVal MakroId As Integer)
      myMakroName = MakroName
      myMakroId = MakroId
    End Sub
    Public Property MakroName() As String
      Get
        Return myMakroName
      End Get
      Set(ByVal value As String)
        myMakroName = value
      End Set
    End Property
    Public Property MakroId() As Integer
      Get
        Return myMakroId
      End Get
      Set(ByVal value As Integer)
        myMakroId = value
      End Set
    End Property
  End Class

#End Region

#Region "Tubemeter"

  Public Structure myTubemeterSoftwareData
    Dim XmlSettings As String
  End Structure

#End Region

#End Region

End Class
