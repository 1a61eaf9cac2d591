''' <summary>
''' Device window of an aquaero Revision 4: shows what aquaero_Rev4 reads from each report.
''' </summary>
Public Class frm_aquaero_Rev4
    Inherits frm_DeviceValues

    ''' <summary>
    ''' Holds the fields of the last report that parsed, and each call to ShowReport refills it.
    ''' </summary>
    Private Cd_AquaeroData As New myTranslationClasses.aquaero_Rev4

    Public Sub New()
        ' There are fourteen captions, in the same order as the fourteen values that ShowReport
        ' passes to ShowValues.
        MyBase.New(MyUSB.ACPID.aquaeroRev4, New String() {"Name", "Serien Nummer", "Firmware / Hardware / OS", _
            "Temperaturen (°C)", "Lüfterdrehzahl (U/min)", "Lüfterleistung (%)", "LED Leistung (%)", "Durchfluss (l/h)", _
            "Füllstand / Wasserbewegung", "Powersensoren", "Powersensor Leistung", _
            "aquastream 1 (V / mA)", "aquastream 2 (V / mA)", "Relais / Alarm Status"})
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' A short report leaves the labels showing the previous values.
    ''' </summary>
    Protected Overrides Sub ShowReport(ByVal ReadBuffer As String)
        If Cd_AquaeroData.CreateStructureFromString(ReadBuffer) = False Then Exit Sub
        Dim Temps As String = ""
        With Cd_AquaeroData
            For i As Integer = 1 To 6
                If i > 1 Then Temps &= " / "
                ' The raw value 20000 is shown as "---". Other values are tenths of a degree, so
                ' 235 shows as "23.5". Index 0 is never shown.
                If .Sensor_Temp(i) = 20000 Then Temps &= "---" Else Temps &= (.Sensor_Temp(i) / 10).ToString("F1")
            Next
            ' Fan power is divided by 2.55 (255 shows "100") and LED power by 0.8 (80 shows
            ' "100"). Flow is in hundredths (1234 shows "12.34") and pump voltage in tenths (120
            ' shows "12.0").
            ShowValues(.aquaero_Name, .Serialnumber, .Firmware_Name & " / " & .HardwareRevision & " / " & .OS_Version, _
                Temps, ListOf(.Fan_RPM, 4), ListOf(.Fan_SetPower, 4, 2.55), ListOf(.LED_PWM, 2, 0.8), _
                (.Flowsensor_l / 100).ToString("F2"), .tubemeter_level_avg & " / " & .tubemeter_wavelevel, _
                .Powersensor_1_Sensor & " / " & .Powersensor_2_Sensor, ListOf(.Powersensor_Power, 2), _
                (.aquastream_1_Voltage / 10).ToString("F1") & " / " & .aquastream_1_Current, _
                (.aquastream_2_Voltage / 10).ToString("F1") & " / " & .aquastream_2_Current, _
                .Relay_Status & " / " & .Alarm_Status)
        End With
    End Sub

    ' Elements 1 to Last, each divided by Divisor, joined with " / ".
    Private Shared Function ListOf(ByVal Values As Array, ByVal Last As Integer, Optional ByVal Divisor As Double = 1) As String
        ListOf = ""
        For i As Integer = 1 To Last
            If i > 1 Then ListOf &= " / "
            ' Element 0 is skipped. F0 rounds the result, so 128 divided by 2.55, which is 50.2,
            ' shows as "50".
            ListOf &= (CDbl(Values.GetValue(i)) / Divisor).ToString("F0")
        Next
    End Function

End Class
