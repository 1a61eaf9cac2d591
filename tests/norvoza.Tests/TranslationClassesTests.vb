Imports myTranslationClasses

Public Class TranslationClassesTests
    ' Reports are strings with one char per byte, mapped through code page 1252 (TranslationFunctions.GetByte).
    Private Shared ReadOnly Cp1252 As System.Text.Encoding = System.Text.Encoding.GetEncoding(1252)

    Private Shared Sub Put(ByVal b() As Byte, ByVal offset As Integer, ByVal ParamArray values() As Byte)
        values.CopyTo(b, offset)
    End Sub

    Private Shared Function Bytes(ByVal s As String) As Byte()
        Return Cp1252.GetBytes(s)
    End Function

    <Fact>
    Public Sub MultiswitchParsesReportAndBuildsOutputFrame()
        Dim b(100) As Byte
        Put(b, 0, 1, 2, 3, 4, 5, 6, 7, 8, 11, 12, 13, 14, 15, 16, 17, 26)   ' LED and amp PWM
        Put(b, 18, &H81, &HF, 1, 50, 250)                                  ' LED/amp/relay status, aquastream 1/2
        Put(b, 32, &H99, &HE4)                                             ' RwBuffer: high bytes
        Put(b, 65, &H80, 0, &H10)                                          ' key 1, jumper J3
        Put(b, 68, 0, 141, 1, 2, 0, 120, &H30, &H39, 0, 3, 7, 9)            ' OS, FW, HW, serial, flash, month, year
        Put(b, 80, 0, 123, 0, 0, 0, 4, 50)                                 ' aquastream telemetry, pump 1
        Put(b, 94, 177, 0, 1)                                              ' checksum 0+123+4+50 low first, pump nr
        Dim ms As New multiswitch_Rev141
        ms.CreateStructureFromString(Cp1252.GetString(b))
        Assert.Equal(New Byte() {0, 1, 2, 3, 4, 5, 6, 7, 8}, ms.LedPwm)
        Assert.Equal(26, ms.AmpPwm(8))
        Assert.Equal({&H81, &HF, 1}, {ms.LEDStatus, ms.AMPStatus, ms.RelaisStatus})
        Assert.Equal({50, 250}, {ms.AquastreamFreq(1), ms.AquastreamFreq(2)})
        Assert.Equal(&H99, ms.RwBuffer(0))
        Assert.Equal(&H80, ms.KeyPressed)
        Assert.Equal(multiswitch_Rev141.JumperSettingsRegister.J3, ms.JumperSettings)
        Assert.Equal({141, 258, 120, 12345, 3}, {ms.OS_Version, ms.FirmwareRevision, ms.HardwareRevision, ms.Serialnumber, ms.Flashcounter})
        Assert.Equal({7, 9}, {ms.ProductionMonth, ms.ProductionYear})
        Assert.True(ms.AquastreamData1.AquastreamConnected)
        Assert.Equal(1.23, ms.AquastreamData1.Version)
        Assert.Equal(12.8, ms.AquastreamData1.Voltage)
        Assert.Equal(47, ms.AquastreamData1.FrequenceNow)
        Assert.False(ms.AquastreamData2.AquastreamConnected)

        ' OUTPUT frame: command byte, then register block 0..63 with bytes 16-17 zeroed
        ms.LedPwm(1) = 26
        ms.RelaisStatus = 0
        Dim expected(64) As Byte
        expected(0) = &H67
        Array.Copy(b, 0, expected, 1, 64)
        expected(1) = 26 : expected(21) = 0
        Assert.Equal(expected, Bytes(ms.CreateStringFromStructure(multiswitch_Rev141.TransferTypeRegister.OUTPUT)))
    End Sub

    <Fact>
    Public Sub TubemeterParsesReportAndBuildsDataFrame()
        Dim b() As Byte = Bytes(ChrW(1) & "RW-Buffer 16 ch" & ChrW(0) & ChrW(2) & "Data äöü!")
        ReDim Preserve b(53)
        Put(b, 27, 1, 44, 40, 42, 25, 7)                           ' raw 300, level, average, mm, wave
        Put(b, 33, 0, 105, 0, 110, 0, 100, &H1, &H0, 0, 4, 11, 8)  ' OS, FW, HW, serial 256, flash, month, year
        Dim tm As New tubemeter_Rev1
        tm.CreateStructureFromString(Cp1252.GetString(b))
        Assert.Equal("RW-Buffer 16 ch" & ChrW(0), tm.RWBuffer)
        Assert.Equal("Data äöü!", tm.RWData)
        Assert.Equal(tubemeter_Rev1.ConfigRegister.LEVEL_VIEW_MM, tm.Config)
        Assert.Equal({300, 40, 42, 25, 7}, {tm.RawLevel, tm.Level, tm.LevelAvg, tm.LevelMM, tm.LevelWave})
        Assert.Equal({105, 110, 100, 256, 4}, {tm.OS_Version, tm.FirmwareRevision, tm.HardwareRevision, tm.Serialnumber, tm.Flashcounter})
        Assert.Equal({11, 8}, {tm.ProductionMonth, tm.ProductionYear})

        ' DATA frame: type 1, RWBuffer, Config, RWData = report bytes 0..26
        tm.Config = tubemeter_Rev1.ConfigRegister.LEVEL_VIEW_MM Or tubemeter_Rev1.ConfigRegister.LED_ON
        Dim expected(26) As Byte
        Array.Copy(b, expected, 27)
        expected(17) = 6
        Assert.Equal(expected, Bytes(tm.CreateStringFromStructure(tubemeter_Rev1.TransferTypeRegister.DATA)))
    End Sub

    <Fact>
    Public Sub TurboplexParsesReportAndBuildsMotorFrame()
        Dim b(101) As Byte
        Put(b, 0, 2, 60, 30, 70, 10, 1, 5)          ' pump mode/power, fan min/set, controller time/factor/hysteresis
        Put(b, 19, 0, 20, 0, 45, 0, 38)             ' controller temp min/max/target
        Put(b, 25, 1, 10, 20, 30)                   ' motor block 1, curve row 0 starts 10 20 30
        Put(b, 60, 1, 44, 0, 1)                     ' on time 300, block id repeated
        Put(b, 64, &HFF, &HF6, 0, 25)               ' temperatures 65526 (-10), 25
        Put(b, 76, 5, 220, 10, 0)                   ' fan 1500 rpm, pump 2560 rpm
        Put(b, 86, 0, 103, 0, 101, 0, 102, &H9, &H99, 0, 2, 6, 7, 0, 1, 0, 2)  ' FW, HW, OS, serial, flash, month, year, flow
        Dim tp As New turboplex_Rev1
        tp.CreateStructureFromString(Cp1252.GetString(b))
        Assert.Equal({2, 60, 30, 70, 10, 1, 5}, {tp.PumpMode, tp.PumpSetPower, tp.FanMinPower, tp.FanSetPower, tp.ReglerTime, tp.ReglerFaktor, tp.ReglerHysterese})
        Assert.Equal({20, 45, 38}, {tp.ReglerTempMin, tp.ReglerTempMax, tp.ReglerTempSoll})
        Assert.Equal({10, 20, 30}, {tp.MotorCurve(0, 0), tp.MotorCurve(0, 1), tp.MotorCurve(0, 2)})
        Assert.Equal(300, tp.MotorOnTime)
        Assert.True(tp.MotorDataActual(0))
        Assert.Equal({-10, 25}, {tp.Temperatures(0), tp.Temperatures(1)})
        Assert.Equal({1500, 2560}, {tp.FanSpeed, tp.PumpSpeed})
        Assert.Equal({103, 101, 102, 2457, 2}, {tp.FirmwareRevision, tp.HardwareRevision, tp.OS_Version, tp.Serialnumber, tp.Flashcounter})
        Assert.Equal({6, 2007}, {tp.ProductionMonth, tp.ProductionYear})
        Assert.Equal(65538L, tp.Flow)

        ' MOTORDATA frame: type 102, then the settings block as read (report bytes 0..63)
        tp.FanSetPower = 80
        Dim expected(64) As Byte
        expected(0) = 102
        Array.Copy(b, 0, expected, 1, 64)
        expected(4) = 80
        Assert.Equal(expected, Bytes(tp.CreateStringFromStructure(turboplex_Rev1.TransferTypeRegister.MOTORDATA)))
    End Sub
End Class
