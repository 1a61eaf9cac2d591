''' <summary>
''' Device window of a turboplex Revision 1: shows what turboplex_Rev1 reads from each report.
''' </summary>
Public Class frm_turboplex_Rev1
    Inherits frm_DeviceValues

    ''' <summary>
    ''' One translation object is kept for the window's lifetime and refilled from each report that
    ''' ShowReport receives.
    ''' </summary>
    Private Cd_TurboplexData As New myTranslationClasses.turboplex_Rev1

    Public Sub New()
        ' The base window gets ten captions. ShowReport passes ShowValues ten values in the same
        ' order, so a caption added or moved here needs its value added or moved there.
        MyBase.New(MyUSB.ACPID.turboplexRev1, New String() {"Serien Nummer", "Firmware / Hardware / OS", _
            "AVR / Flash Counter", "Herstellungs Monat / Jahr", "Temperaturen", "ADC Werte", _
            "Lüfter / Pumpe Drehzahl", "Lüfter / Pumpe Leistung", "Status", "Durchfluss"})
        InitializeComponent()
    End Sub

    Protected Overrides Sub ShowReport(ByVal ReadBuffer As String)
        Cd_TurboplexData.CreateStructureFromString(ReadBuffer)
        With Cd_TurboplexData
            ShowValues(.Serialnumber, .FirmwareRevision & " / " & .HardwareRevision & " / " & .OS_Version, _
                .FirmwareAVR & " / " & .Flashcounter, .ProductionMonth & " / " & .ProductionYear, _
                ListOf(.Temperatures, 1), ListOf(.AdcValues, 3), .FanSpeed & " / " & .PumpSpeed, _
                .FanPower & " / " & .PumpPower, ListOf(.Status, 1), .Flow)
        End With
    End Sub

    ' Elements 0 to Last joined with " / ".
    Private Shared Function ListOf(ByVal Values As Array, ByVal Last As Integer) As String
        ' With Last = 1, elements 0 and 1 are joined: temperatures {21, 23} give "21 / 23". An
        ' array shorter than Last + 1 makes GetValue throw.
        ListOf = ""
        For i As Integer = 0 To Last
            If i > 0 Then ListOf &= " / "
            ListOf &= CStr(Values.GetValue(i))
        Next
    End Function

End Class
