''' <summary>
''' Device window of an aquaero Revision 4. It binds its USB device by DeviceConnectionString
''' through its own HidControl, reads it every DeviceReadTimer seconds and shows what aquaero_Rev4
''' reads from each report in a grid of labels.
''' </summary>
Public Class frm_aquaero_Rev4
    Inherits System.Windows.Forms.Form

    Public WindowArrayId As Integer
    Private Cd_WindowParameter As DataBaseAccessDeclerations.myWindowParameterStruct
    Private Cd_Devicedata As DataBaseAccessDeclerations.myDeviceDataStruct
    Private Cd_HIDDeviceIndex As Integer
    Private Cd_HIDConnected As Boolean
    Private WithEvents Cd_HIDControl As MyUSB.HidControl = New MyUSB.HidControl
    Private WithEvents ReadTimer As New System.Windows.Forms.Timer
    Private Cd_AquaeroData As New myTranslationClasses.aquaero_Rev4
    Private ValueLabels() As Label
    Private Captions() As String = {"Name", "Serien Nummer", "Firmware / Hardware / OS", _
        "Temperaturen (°C)", "Lüfterdrehzahl (U/min)", "Lüfterleistung (%)", "LED Leistung (%)", "Durchfluss (l/h)", _
        "Füllstand / Wasserbewegung", "Powersensoren", "Powersensor Leistung", _
        "aquastream 1 (V / mA)", "aquastream 2 (V / mA)", "Relais / Alarm Status"}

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

    Private Sub frm_aquaero_Rev4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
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
        Cd_HIDControl.PIDArray.Add(MyUSB.ACPID.aquaeroRev4)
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

    Private Sub frm_aquaero_Rev4_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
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
    ''' A failed read or a short report leaves the labels showing the previous values.
    ''' </summary>
    Private Sub Cd_HIDControl_myDeviceDataReceived(ByVal Index As Integer, ByVal ReadBuffer As String, ByVal Success As Boolean) Handles Cd_HIDControl.myDeviceDataReceived
        If Success = False Then Exit Sub
        Cd_HIDControl.ClearHIDInputBuffer(Cd_HIDDeviceIndex)
        If Cd_AquaeroData.CreateStructureFromString(ReadBuffer) = False Then Exit Sub
        Dim Temps As String = ""
        With Cd_AquaeroData
            For i As Integer = 1 To 6
                If i > 1 Then Temps &= " / "
                If .Sensor_Temp(i) = 20000 Then Temps &= "---" Else Temps &= (.Sensor_Temp(i) / 10).ToString("F1")
            Next
            ShowValues(.aquaero_Name, .Serialnumber, .Firmware_Name & " / " & .HardwareRevision & " / " & .OS_Version, _
                Temps, ListOf(.Fan_RPM, 4), ListOf(.Fan_SetPower, 4, 2.55), ListOf(.LED_PWM, 2, 0.8), _
                (.Flowsensor_l / 100).ToString("F2"), .tubemeter_level_avg & " / " & .tubemeter_wavelevel, _
                .Powersensor_1_Sensor & " / " & .Powersensor_2_Sensor, ListOf(.Powersensor_Power, 2), _
                (.aquastream_1_Voltage / 10).ToString("F1") & " / " & .aquastream_1_Current, _
                (.aquastream_2_Voltage / 10).ToString("F1") & " / " & .aquastream_2_Current, _
                .Relay_Status & " / " & .Alarm_Status)
        End With
    End Sub

    Private Sub ShowValues(ByVal ParamArray Values() As Object)
        For i As Integer = 0 To Values.Length - 1
            ValueLabels(i).Text = CStr(Values(i))
        Next
    End Sub

    ' Elements 1 to Last, each divided by Divisor, joined with " / ".
    Private Shared Function ListOf(ByVal Values As Array, ByVal Last As Integer, Optional ByVal Divisor As Double = 1) As String
        ListOf = ""
        For i As Integer = 1 To Last
            If i > 1 Then ListOf &= " / "
            ListOf &= (CDbl(Values.GetValue(i)) / Divisor).ToString("F0")
        Next
    End Function

End Class
