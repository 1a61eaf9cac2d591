' Holds the display texts for three device types as plain classes of public string fields, with no
' logic of their own. Each class has an implicit public parameterless constructor and only public
' read/write fields. That is the shape XmlSerializer needs to fill an instance from XML, matching
' each field to an element of the same name. No base type or shared member links the classes, so a
' text group that appears in several of them must be kept in step by hand.
Imports System.Xml.Serialization
''' <summary>
''' Carries values only, so any field left unassigned reaches callers as Nothing, which VB string
''' concatenation with &amp; treats like an empty string.
''' </summary>
Public Class MessageStringsTubemeter1

#Region "Variablen"
    ''' <summary>
    ''' Under XmlSerializer, element names are case-sensitive, so this field matches a different
    ''' element than TraceFoundDataSets in MessageStringsAquaero4; the source data must use exactly
    ''' this spelling.
    ''' </summary>
    Public TraceFoundDatasets As String

    ''' <summary>
    ''' The group from Valid to FlashEndText recurs with the same names and order in all three
    ''' classes, so adding or renaming one of these fields means changing each class.
    ''' </summary>
    Public Valid As String
    Public InValid As String
    Public Signatur As String
    Public FirmwareForDevice As String
    Public ValidOs As String
    Public ValidHw As String
    Public NewFirmware As String
    Public OsNotValid As String
    Public OsFound As String
    Public OsValidWith As String
    Public FirmwareNotValid As String
    Public FirmwareFound As String
    Public FirmwareValidWith As String
    Public HardwareNotValid As String
    Public HardwareFound As String
    Public HardwareValidWith As String
    Public DeviceIncompatible As String
    Public FlashCaption As String
    Public FlashText As String
    Public FlashEndCaption As String
    Public FlashEndText As String
#End Region
End Class

''' <summary>
''' Besides its own texts, this class repeats the Valid to FlashEndText group and the Aquastream
''' group declared in MessageStringsAquaero4.
''' </summary>
Public Class MessageStringsMultiswitch141

#Region "Variablen"
    ''' <summary>
    ''' Set and NoSet texts come in pairs, one pair for each of J1 to J5, which gives ten fields.
    ''' </summary>
    Public J1SetText As String
    Public J1NoSetText As String
    Public J2SetText As String
    Public J2NoSetText As String
    Public J3SetText As String
    Public J3NoSetText As String
    Public J4SetText As String
    Public J4NoSetText As String
    Public J5SetText As String
    Public J5NoSetText As String
    Public MacroEnterName As String
    Public MacroWriteError As String
    Public MacroReadError As String
    Public MacroSelectMacro As String
    Public MacroDeleteError As String
    Public Valid As String
    Public InValid As String
    Public Signatur As String
    Public FirmwareForDevice As String
    Public ValidOs As String
    Public ValidHw As String
    Public NewFirmware As String
    Public OsNotValid As String
    Public OsFound As String
    Public OsValidWith As String
    Public FirmwareNotValid As String
    Public FirmwareFound As String
    Public FirmwareValidWith As String
    Public HardwareNotValid As String
    Public HardwareFound As String
    Public HardwareValidWith As String
    Public DeviceIncompatible As String
    Public FlashCaption As String
    Public FlashText As String
    Public FlashEndCaption As String
    Public FlashEndText As String
    ''' <summary>
    ''' These eleven Aquastream fields match those at the top of MessageStringsAquaero4 name for
    ''' name, so a change to one set should be mirrored in the other.
    ''' </summary>
    Public AquastreamOverCurrent As String
    Public AquastreamNotConnected As String
    Public AquastreamUnderVoltage As String
    Public AquastreamOverVoltage As String
    Public AquastreamOk As String
    Public AquastreamDeaerationMode As String
    Public AquastreamEmergencyFrequency As String
    Public AquastreamStandard As String
    Public AquastreamNoController As String
    Public AquastreamFrequency As String
    Public AquastreamStatus As String
#End Region

End Class
''' <summary>
''' Its nested regions only fold code in the editor; they change neither field names nor declaration
''' order, and add no grouping to any serialized form.
''' </summary>
Public Class MessageStringsAquaero4

#Region "Variablen"

#Region "Aquastream"
    Public AquastreamOverCurrent As String
    Public AquastreamNotConnected As String
    Public AquastreamUnderVoltage As String
    Public AquastreamOverVoltage As String
    Public AquastreamOk As String
    Public AquastreamDeaerationMode As String
    Public AquastreamEmergencyFrequency As String
    Public AquastreamStandard As String
    Public AquastreamNoController As String
    Public AquastreamFrequency As String
    Public AquastreamStatus As String
#End Region

#Region "Variablen Links"
    Public AllSensors As String
    Public NoSensor As String

#Region "Control Art"
    Public ControlTemperature As String
    Public ControlProgressive As String
    Public ControlLinear As String
    Public ControlRpm As String
    Public ControlPower As String
#End Region

#Region "Tage für Lüfterzeitsteuerung"
    ''' <summary>
    ''' Seven single days come first, followed by four grouped choices; nothing in the class maps
    ''' these fields to day numbers.
    ''' </summary>
    Public DaySunday As String
    Public DayMonday As String
    Public DayTuesday As String
    Public DayWednesday As String
    Public DayThursday As String
    Public DayFriday As String
    Public DaySaturday As String
    Public DayEveryDay As String
    Public DayMondayFriday As String
    Public DayWeekend As String
    Public DayNever As String
#End Region

#Region "Micro Schalter BarGraph"
    ''' <summary>
    ''' Rpm and power entries cover fans 1 to 4, sensor entries cover sensors 1 to 6, and one manual
    ''' entry follows.
    ''' </summary>
    Public MsBarGraphRpmFan1 As String
    Public MsBarGraphRpmFan2 As String
    Public MsBarGraphRpmFan3 As String
    Public MsBarGraphRpmFan4 As String
    Public MsBarGraphPowerFan1 As String
    Public MsBarGraphPowerFan2 As String
    Public MsBarGraphPowerFan3 As String
    Public MsBarGraphPowerFan4 As String
    Public MsBarGraphSensor1 As String
    Public MsBarGraphSensor2 As String
    Public MsBarGraphSensor3 As String
    Public MsBarGraphSensor4 As String
    Public MsBarGraphSensor5 As String
    Public MsBarGraphSensor6 As String
    Public MsBarGraphManual As String
    Public MsNotAvailable As String
    Public MsIsAvailable As String
#End Region

#Region "Fehler"
    ''' <summary>
    ''' Error texts are separate fields rather than an indexed list, so fan or aquastream counts are
    ''' fixed by the declarations here.
    ''' </summary>
    Public ErrorFan1 As String
    Public ErrorFan2 As String
    Public ErrorFan3 As String
    Public ErrorFan4 As String
    Public ErrorAquastream1 As String
    Public ErrorAquastream2 As String
    Public ErrorFlow1 As String
    Public ErrorFlow2 As String
    Public ErrorLevel As String
    Public ErrorMove As String
    Public ErrorSensor As String
    Public ErrorUnknown As String
    Public ErrorNoTime As String
    Public ErrorNoAlarm As String
    Public ErrorSensorToHigh As String
#End Region

#End Region

#Region "Variablen Rechts"
    Public FanRpm As String
    Public FanPower As String
    Public Flow As String

#Region "Profile"
    Public Profile1Load As String
    Public Profile2Load As String
#End Region

#Region "Tastensperre"
    Public KeyLockActivate As String
    Public KeyLockDeActivate As String
#End Region

    ''' <summary>
    ''' Differs in capitalisation from TraceFoundDatasets in MessageStringsTubemeter1, so under
    ''' XmlSerializer the two classes read different element names.
    ''' </summary>
    Public TraceFoundDataSets As String

#Region "Profil"
    Public ProfileEnterName As String
    Public ProfileSaveError As String
    Public ProfileSaved As String
    Public ProfileInsert As String
    Public ProfileDeleted As String
    Public ProfileSelectDeleteProfile As String
    Public ProfileSelectLoadProfile As String
    ''' <summary>
    ''' Under XmlSerializer, the source element must be spelled PofileLoaded exactly as this field
    ''' is; renaming the field alone would leave it Nothing.
    ''' </summary>
    Public PofileLoaded As String
    Public ProfileEnterImportName As String
    Public ProfileSelectProfileToExport As String
    Public ProfileExported As String
#End Region

#Region "Buttons"
    Public FanButtonOn As String
    Public FanButtonOff As String
#End Region

#Region "Einheiten"
    Public FanRpmUnit As String
    Public AlarmLimitUnit As String
#End Region

#Region "Firmware"
    ''' <summary>
    ''' This is the same firmware group as in the other two classes, in the same order.
    ''' </summary>
    Public Valid As String
    Public InValid As String
    Public Signatur As String
    Public FirmwareForDevice As String
    Public ValidOs As String
    Public ValidHw As String
    Public NewFirmware As String
    Public OsNotValid As String
    Public OsFound As String
    Public OsValidWith As String
    Public FirmwareNotValid As String
    Public FirmwareFound As String
    Public FirmwareValidWith As String
    Public HardwareNotValid As String
    Public HardwareFound As String
    Public HardwareValidWith As String
    Public DeviceIncompatible As String
    Public FlashCaption As String
    Public FlashText As String
    Public FlashEndCaption As String
    Public FlashEndText As String
#End Region

#End Region

#End Region

End Class
