''' <summary>
''' Device window of a turboplex Revision 1. It binds its USB device by DeviceConnectionString
''' through its own HidControl, reads it every DeviceReadTimer seconds and shows what turboplex_Rev1
''' reads from each report in a grid of labels.
''' </summary>
Public Class frm_turboplex_Rev1
    Inherits System.Windows.Forms.Form

    Public WindowArrayId As Integer
    Private Cd_WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
    Private Cd_Devicedata As DataBaseAccessDeclerations.myDeviceDataStruct
    Private Cd_HIDDeviceIndex As Integer
    Private Cd_HIDConnected As Boolean
    Private WithEvents Cd_HIDControl As MyUSB.HidControl = New MyUSB.HidControl
    Private WithEvents ReadTimer As New System.Windows.Forms.Timer
    Private Cd_TurboplexData As New myTranslationClasses.turboplex_Rev1
    Private ValueLabels() As Label
    Private Captions() As String = {"Serien Nummer", "Firmware / Hardware / OS", _
        "AVR / Flash Counter", "Herstellungs Monat / Jahr", "Temperaturen", "ADC Werte", _
        "Lüfter / Pumpe Drehzahl", "Lüfter / Pumpe Leistung", "Status", "Durchfluss"}

    Public Event FlashenBeendet(ByVal sender As Object, ByVal e As EventArgs)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    Public Property DeviceData() As DataBaseAccessDeclerations.myDeviceDataStruct
        Get
            Return Cd_Devicedata
        End Get
        Set(ByVal Value As DataBaseAccessDeclerations.myDeviceDataStruct)
            Cd_Devicedata = Value
        End Set
    End Property

    Public Property WindowParameter() As DataBaseAccessDeclerations.myWindowParameterStruct
        Get
            Return Cd_WindowParameter
        End Get
        Set(ByVal Value As DataBaseAccessDeclerations.myWindowParameterStruct)
            Cd_WindowParameter = Value
        End Set
    End Property

    Private Sub frm_turboplex_Rev1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Text = Cd_Devicedata.DeviceName
        ReDim ValueLabels(Captions.Length - 1)
        For i As Integer = 0 To Captions.Length - 1
            Dim Caption As New Label
            Caption.SetBounds(8, 8 + i * 20, 160, 18)
            Caption.Text = Captions(i)
            ValueLabels(i) = New Label
            ValueLabels(i).SetBounds(176, 8 + i * 20, 240, 18)
            Controls.Add(Caption)
            Controls.Add(ValueLabels(i))
        Next

        Controls.Add(Cd_HIDControl)
        Cd_HIDControl.PIDArray.Add(MyUSB.ACPID.turboplexRev1)
        Cd_HIDControl.USBInit()
        ' As in the tubemeter window the last device with the stored path is used.
        For i As Integer = 0 To Cd_HIDControl.DeviceArray.Count - 1
            If Cd_HIDControl.DeviceArray.Item(i).DevicePathName = Cd_Devicedata.DeviceConnectionString Then
                Cd_HIDDeviceIndex = i
                Cd_HIDConnected = True
            End If
        Next
        If Cd_HIDConnected Then
            Cd_HIDControl.SetHIDInputBuffer(Cd_HIDDeviceIndex, 0)
            Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        End If

        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        ReadTimer.Enabled = True
    End Sub

    Private Sub frm_turboplex_Rev1_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        frm_Main.DataBaseIntern.SetWindowParameter(Cd_WindowParameter, Me)
        frm_Main.MdiDeleteWindowState(WindowArrayId) = Nothing
        ReadTimer.Enabled = False
        Cd_HIDControl.USBShutdown()
    End Sub

    Private Sub ReadTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ReadTimer.Tick
        ReadTimer.Interval = Cd_Devicedata.DeviceReadTimer * 1000
        If Cd_HIDConnected Then Cd_HIDControl.ReadFromDevice(Cd_HIDDeviceIndex)
    End Sub

    ''' <summary>
    ''' A failed read leaves the labels showing the previous values.
    ''' </summary>
    Private Sub Cd_HIDControl_myDeviceDataReceived(ByVal Index As Integer, ByVal ReadBuffer As String, ByVal Success As Boolean) Handles Cd_HIDControl.myDeviceDataReceived
        If Success = False Then Exit Sub
        Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        Cd_TurboplexData.CreateStructureFromString(ReadBuffer)
        With Cd_TurboplexData
            ShowValues(.Serialnumber, .FirmwareRevision & " / " & .HardwareRevision & " / " & .OS_Version, _
                .FirmwareAVR & " / " & .Flashcounter, .ProductionMonth & " / " & .ProductionYear, _
                ListOf(.Temperatures, 1), ListOf(.AdcValues, 3), .FanSpeed & " / " & .PumpSpeed, _
                .FanPower & " / " & .PumpPower, ListOf(.Status, 1), .Flow)
        End With
    End Sub

    Private Sub ShowValues(ByVal ParamArray Values() As Object)
        For i As Integer = 0 To Values.Length - 1
            ValueLabels(i).Text = CStr(Values(i))
        Next
    End Sub

    ' Elements 0 to Last joined with " / ".
    Private Shared Function ListOf(ByVal Values As Array, ByVal Last As Integer) As String
        ListOf = ""
        For i As Integer = 0 To Last
            If i > 0 Then ListOf &= " / "
            ListOf &= CStr(Values.GetValue(i))
        Next
    End Function

End Class
