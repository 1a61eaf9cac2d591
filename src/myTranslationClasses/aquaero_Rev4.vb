''' <summary>
''' One IN report of the aquaero Revision 4, 121 bytes, words high byte first (GetInteger):
''' 0-11 Sensor_Temp 1-6 (words, tenths of a degree, 20000 = no sensor), 12-19 Fan_RPM 1-4
''' (words), 20-23 Fan_SetPower 1-4 (0-255), 24-25 LED_PWM 1-2 (0-80), 26-27 Flowsensor_l
''' (word, l/h x 100), 28 tubemeter_level_avg, 29 tubemeter_wavelevel, 30-33 Powersensor_1_Sensor
''' and _2_Sensor (words), 34-37 Powersensor_Power 1-2 (words), 38-41 aquastream 1 voltage
''' (tenths of a volt) and current (mA), 42-45 the same for aquastream 2 (words), 46-47
''' aquastream_Command 1-2, 48-67 aquastream_1_RawData and 68-87 aquastream_2_RawData (20 bytes
''' each, byte 6 the frequency register), 88 Relay_Status, 89-90 Alarm_Status (word).
''' Identity block: 91-106 aquaero_Name (16 characters), 107-114 Firmware_Name (8 characters,
''' e.g. "4.00"), both Chr(0)-padded text, then 115-116 HardwareRevision, 117-118 OS_Version and
''' 119-120 Serialnumber (words).
''' </summary>
Public Class aquaero_Rev4

    ''' <summary>
    ''' 121 is the sum of the layout: 91 bytes of readings (0-90), 16 for the name, 8 for the
    ''' firmware text and three 2-byte words. A longer report passes the check, and any bytes after
    ''' offset 120 are never read.
    ''' </summary>
    Public Const ReportLength As Integer = 121

    ''' <summary>
    ''' Stays False until the first call of CreateStructureFromString, and each call sets it again,
    ''' so it describes only the most recent report.
    ''' </summary>
    Dim m_TranslationError As Boolean
    ''' <summary>
    ''' Bound 6 gives slots 0 to 6. The loop below writes 1 to 6 from bytes 0-11.
    ''' </summary>
    Dim m_Sensor_Temp(6) As Integer
    Dim m_Fan_RPM(4) As Integer
    Dim m_Fan_SetPower(4) As Byte
    Dim m_LED_PWM(2) As Byte
    Dim m_Flowsensor_l As Integer
    Dim m_tubemeter_level_avg As Integer
    Dim m_tubemeter_wavelevel As Integer
    Dim m_Powersensor_1_Sensor As Integer
    Dim m_Powersensor_2_Sensor As Integer
    Dim m_Powersensor_Power(2) As Integer
    Dim m_aquastream_1_Voltage As Integer
    Dim m_aquastream_1_Current As Integer
    Dim m_aquastream_2_Voltage As Integer
    Dim m_aquastream_2_Current As Integer
    Dim m_aquastream_Command(2) As Byte
    ''' <summary>
    ''' Unlike the measurement arrays, the two raw-data arrays are filled from index 0, so slots 0
    ''' to 19 map directly to the 20 report bytes.
    ''' </summary>
    Dim m_aquastream_1_RawData(19) As Byte
    Dim m_aquastream_2_RawData(19) As Byte
    Dim m_Relay_Status As Byte
    Dim m_Alarm_Status As Integer
    Dim m_aquaero_Name As String
    Dim m_Firmware_Name As String
    Dim m_HardwareRevision As Integer
    Dim m_OS_Version As Integer
    Dim m_Serialnumber As Integer

    Public ReadOnly Property TranslationError() As Boolean
        Get
            Return m_TranslationError
        End Get
    End Property

    ''' <summary>
    ''' Arrays are indexed from 1, as the callers use them; element 0 stays 0.
    ''' </summary>
    Public ReadOnly Property Sensor_Temp() As Integer()
        Get
            ' The stored array itself is returned, so a caller that writes into it changes the
            ' held values until the next report overwrites them.
            Return m_Sensor_Temp
        End Get
    End Property

    Public ReadOnly Property Fan_RPM() As Integer()
        Get
            Return m_Fan_RPM
        End Get
    End Property

    Public ReadOnly Property Fan_SetPower() As Byte()
        Get
            Return m_Fan_SetPower
        End Get
    End Property

    Public ReadOnly Property LED_PWM() As Byte()
        Get
            Return m_LED_PWM
        End Get
    End Property

    Public ReadOnly Property Flowsensor_l() As Integer
        Get
            Return m_Flowsensor_l
        End Get
    End Property

    Public ReadOnly Property tubemeter_level_avg() As Integer
        Get
            Return m_tubemeter_level_avg
        End Get
    End Property

    Public ReadOnly Property tubemeter_wavelevel() As Integer
        Get
            Return m_tubemeter_wavelevel
        End Get
    End Property

    Public ReadOnly Property Powersensor_1_Sensor() As Integer
        Get
            Return m_Powersensor_1_Sensor
        End Get
    End Property

    Public ReadOnly Property Powersensor_2_Sensor() As Integer
        Get
            Return m_Powersensor_2_Sensor
        End Get
    End Property

    Public ReadOnly Property Powersensor_Power() As Integer()
        Get
            Return m_Powersensor_Power
        End Get
    End Property

    Public ReadOnly Property aquastream_1_Voltage() As Integer
        Get
            Return m_aquastream_1_Voltage
        End Get
    End Property

    Public ReadOnly Property aquastream_1_Current() As Integer
        Get
            Return m_aquastream_1_Current
        End Get
    End Property

    Public ReadOnly Property aquastream_2_Voltage() As Integer
        Get
            Return m_aquastream_2_Voltage
        End Get
    End Property

    Public ReadOnly Property aquastream_2_Current() As Integer
        Get
            Return m_aquastream_2_Current
        End Get
    End Property

    Public ReadOnly Property aquastream_Command() As Byte()
        Get
            Return m_aquastream_Command
        End Get
    End Property

    Public ReadOnly Property aquastream_1_RawData() As Byte()
        Get
            Return m_aquastream_1_RawData
        End Get
    End Property

    Public ReadOnly Property aquastream_2_RawData() As Byte()
        Get
            Return m_aquastream_2_RawData
        End Get
    End Property

    Public ReadOnly Property Relay_Status() As Byte
        Get
            Return m_Relay_Status
        End Get
    End Property

    Public ReadOnly Property Alarm_Status() As Integer
        Get
            Return m_Alarm_Status
        End Get
    End Property

    ''' <summary>
    ''' Nothing until a report with a name arrives; an all-blank name also reads as Nothing.
    ''' </summary>
    Public Property aquaero_Name() As String
        Get
            ' The only writable property. A later successful CreateStructureFromString replaces
            ' whatever was set here.
            Return m_aquaero_Name
        End Get
        Set(ByVal Value As String)
            m_aquaero_Name = Value
        End Set
    End Property

    Public ReadOnly Property Firmware_Name() As String
        Get
            Return m_Firmware_Name
        End Get
    End Property

    Public ReadOnly Property HardwareRevision() As Integer
        Get
            Return m_HardwareRevision
        End Get
    End Property

    Public ReadOnly Property OS_Version() As Integer
        Get
            Return m_OS_Version
        End Get
    End Property

    Public ReadOnly Property Serialnumber() As Integer
        Get
            Return m_Serialnumber
        End Get
    End Property

    ''' <summary>
    ''' Reads the report in the order given above the class. A report shorter than ReportLength
    ''' (or Nothing) sets TranslationError and leaves every value as it was; the result is True
    ''' when the report was read.
    ''' </summary>
    Public Function CreateStructureFromString(ByVal RawData As String) As Boolean
        ' Starts at 0 on every call. Each Get call reads at myIndex, and the statements below
        ' follow the report layout, so inserting, dropping or reordering a call shifts every later
        ' field.
        Dim myIndex As Integer
        Dim a As Integer
        ' Len(Nothing) is 0, so a missing report fails here too. For example, a 120-byte report
        ' gives 120 < 121, sets the flag and returns before any field changes.
        m_TranslationError = Len(RawData) < ReportLength
        If m_TranslationError Then Return False
        ' Six words consume offsets 0-11, filling slots 1 to 6.
        For a = 1 To 6
            m_Sensor_Temp(a) = TranslationFunctions.GetInteger(RawData, myIndex)
        Next
        For a = 1 To 4
            m_Fan_RPM(a) = TranslationFunctions.GetInteger(RawData, myIndex)
        Next
        For a = 1 To 4
            ' GetByte results go straight into Byte slots, matching the 0-255 range of a single
            ' report byte.
            m_Fan_SetPower(a) = TranslationFunctions.GetByte(RawData, myIndex)
        Next
        m_LED_PWM(1) = TranslationFunctions.GetByte(RawData, myIndex)
        m_LED_PWM(2) = TranslationFunctions.GetByte(RawData, myIndex)
        m_Flowsensor_l = TranslationFunctions.GetInteger(RawData, myIndex)
        ' Both tubemeter values are single bytes, widened into Integer fields.
        m_tubemeter_level_avg = TranslationFunctions.GetByte(RawData, myIndex)
        m_tubemeter_wavelevel = TranslationFunctions.GetByte(RawData, myIndex)
        m_Powersensor_1_Sensor = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Powersensor_2_Sensor = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Powersensor_Power(1) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Powersensor_Power(2) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_aquastream_1_Voltage = TranslationFunctions.GetInteger(RawData, myIndex)
        m_aquastream_1_Current = TranslationFunctions.GetInteger(RawData, myIndex)
        m_aquastream_2_Voltage = TranslationFunctions.GetInteger(RawData, myIndex)
        m_aquastream_2_Current = TranslationFunctions.GetInteger(RawData, myIndex)
        m_aquastream_Command(1) = TranslationFunctions.GetByte(RawData, myIndex)
        m_aquastream_Command(2) = TranslationFunctions.GetByte(RawData, myIndex)
        ' Index 0 to 19 covers offsets 48-67; the second loop covers 68-87. Byte 6 of each array
        ' is the frequency register.
        For a = 0 To 19
            m_aquastream_1_RawData(a) = TranslationFunctions.GetByte(RawData, myIndex)
        Next
        For a = 0 To 19
            m_aquastream_2_RawData(a) = TranslationFunctions.GetByte(RawData, myIndex)
        Next
        m_Relay_Status = TranslationFunctions.GetByte(RawData, myIndex)
        ' After this word the reads stand at offset 91, the start of the identity block.
        m_Alarm_Status = TranslationFunctions.GetInteger(RawData, myIndex)

        m_aquaero_Name = Trim(TranslationFunctions.GetTextString(RawData, myIndex, 16))
        ' Trim turns an all-space name into "", which is stored as Nothing so callers can test for
        ' a missing name. The firmware text below gets no such step and can stay "".
        If m_aquaero_Name = "" Then m_aquaero_Name = Nothing
        m_Firmware_Name = Trim(TranslationFunctions.GetTextString(RawData, myIndex, 8))
        m_HardwareRevision = TranslationFunctions.GetInteger(RawData, myIndex)
        m_OS_Version = TranslationFunctions.GetInteger(RawData, myIndex)
        ' The last read ends at offset 120, the final byte that the ReportLength check guarantees.
        m_Serialnumber = TranslationFunctions.GetInteger(RawData, myIndex)
        ' Reached only after every field has been overwritten. No path returns True while leaving
        ' some values from the previous report.
        Return True
    End Function

End Class
