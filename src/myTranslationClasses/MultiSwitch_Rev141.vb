''' <summary>
''' Holds a mirror of one MultiSwitch device's state and converts it to and from the character
''' strings exchanged with the device, using TranslationFunctions for each byte and 16-bit value.
''' CreateStructureFromString walks a received string from position 0 in a fixed order and fills the
''' private fields. It then hands the 20-byte realtime buffer to one of the two nested
''' CAquastreamData decoders, chosen by that buffer's byte 16. CreateStringFromStructure builds a
''' command frame whose first character is the transfer type, and several types send the writable
''' fields back, so values parsed or set through the properties feed the next outgoing frame. The
''' byte-array properties return the internal arrays themselves, so callers edit the same storage
''' that serialisation reads.
''' </summary>
Public Class multiswitch_Rev141
    Private m_Flash_Adress As Long
    Private m_Flash_Data As String

    Private m_ReadLock As Boolean

    ''' <summary>
    ''' Both PWM arrays are used at indexes 1 to 8 only; index 0 is never read or written by the
    ''' parse or build methods.
    ''' </summary>
    Private m_LedPwm(8) As Byte
    Private m_AmpPwm(8) As Byte
    Private m_LEDStatus As Byte
    Private m_AMPStatus As Byte
    Private m_RelaisStatus As Byte
    ''' <summary>
    ''' Only indexes 1 and 2 carry data, one per Aquastream channel; index 0 stays unused.
    ''' </summary>
    Private m_Aquastream(2) As Byte
    Private m_SaveBuffer(7) As Byte
    Private m_SaveStatus As Byte
    ''' <summary>
    ''' Holds 32 bytes, matching the 0 to 31 loops in both the parser and the frame builder.
    ''' </summary>
    Private m_RwBuffer(31) As Byte

    <Flags()> Public Enum TransferTypeRegister As Byte
        AMPOUT = &H61           'Data to MultiSwitch
        LEDOUT = &H62           'Data to MultiSwitch
        BUTTON_ACK = &H63       'ACK; Data to MultiSwitch
        FLASH = &H64            'Data to MultiSwitch
        RESET = &H65            'ACK; Data to MultiSwitch
        SAVEEEPROM = &H66       'ACK; Data to MultiSwitch
        OUTPUT = &H67           'ACK, Data to MultiSwitch
        I2C_READ = &H68         'ACK; Data to MultiSwitch
        I2C_WRITE = &H69        'ACK, Data to MultiSwitch
        ''' <summary>
        ''' These names share values with existing members, so CreateStringFromStructure builds
        ''' exactly the same frame for an alias as for its base value, for example ReadWrite
        ''' produces the OUTPUT frame.
        ''' </summary>
        Pwm_Status = OUTPUT
        ReadWrite = OUTPUT
        BaseConfig = OUTPUT
        ReadWriteShort = BUTTON_ACK
        FinishTransfer = SAVEEEPROM
        ProductionData = FLASH
        FlashCorectFirmware = RESET
    End Enum

    <Flags()> Public Enum I2CStatusRegister As Byte
        I2CFAIL = &H1
        I2CBUSY = &H2
        I2CREAD = &H4
        I2CWRITE = &H8
        I2CREADCOMPLETE = &H10
    End Enum

    <Flags()> Public Enum JumperSettingsRegister As Byte
        J1 = &H4
        J2 = &H8
        J3 = &H10
        J4 = &H20
        J5 = &H40
    End Enum

    Private m_I2CStatus As I2CStatusRegister
    Private m_JumperSettings As JumperSettingsRegister

    'Debounced Keybuttons
    Private m_KeyPressed As Byte
    Private m_KeyChange As Byte

    'Firmware Version
    Private m_OS_Version As Integer
    Private m_FirmwareRevision As Integer
    Private m_HardwareRevision As Integer
    Private m_Serialnumber As Integer
    Private m_Flashcounter As Integer
    Private m_ProductionMonth As Byte
    Private m_ProductionYear As Byte

    'Realtimedata for Oszilloskope/Data Collection
    Private m_RoBuffer(19) As Byte  'Last Byte is used as dummy byte
    ''' <summary>
    ''' Receives bytes the parser skips, and is set to zero before building a frame so the two
    ''' frequency slots are sent as 0.
    ''' </summary>
    Private Dummy As Byte

    ''' <summary>
    ''' Decodes one Aquastream frame from a raw byte buffer each time RawData is assigned, keeping
    ''' the last good readings and tracking whether valid frames still arrive.
    ''' </summary>
    Public Class CAquastreamData
        Dim m_RawData(19) As Byte
        ''' <summary>
        ''' Counts assignments since the last frame with a valid checksum; a valid frame resets it
        ''' to 0.
        ''' </summary>
        Dim m_ReadCounter As Integer = 0
        ''' <summary>
        ''' Declared without a type, so it is an Object holding Nothing until the first valid frame;
        ''' the Boolean property turns Nothing into False.
        ''' </summary>
        Dim m_AquastreamConnected
        Dim m_Version As Double
        Dim m_Current As Double
        Dim m_Voltage As Double
        Dim m_Power As Double
        Dim m_FrequenceNow As Integer
        Dim m_Status As Byte

        WriteOnly Property RawData() As Byte()
            Set(ByVal value As Byte())
                ' Stores the caller's array itself rather than a copy; when fed from
                ' CreateStructureFromString this is m_RoBuffer, which the next parse overwrites in
                ' place.
                m_RawData = value
                m_ReadCounter += 1
                ConvertAqauatreamData(m_RawData)
            End Set
        End Property

        ReadOnly Property AquastreamConnected() As Boolean
            Get
                Return m_AquastreamConnected
            End Get
        End Property
        ReadOnly Property Version() As Double
            Get
                Return m_Version
            End Get
        End Property
        ReadOnly Property Current() As Double
            Get
                Return m_Current
            End Get
        End Property
        ReadOnly Property Voltage() As Double
            Get
                Return m_Voltage
            End Get
        End Property
        ReadOnly Property Power() As Double
            Get
                Return m_Power
            End Get
        End Property
        ReadOnly Property FrequenceNow() As Integer
            Get
                Return m_FrequenceNow
            End Get
        End Property
        ReadOnly Property Status() As Byte
            Get
                Return m_Status
            End Get
        End Property


        ''' <summary>
        ''' Inputs outside 42 to 74 are replaced by 49, not clamped. Example: 49 gives (4361 - 2555)
        ''' \ 32 = 56, and GetFrequence(56) returns 49 again. The range maps to 36 to 125, so the
        ''' result always fits a Byte.
        ''' </summary>
        Function SetFrequence(ByVal Frequence As Integer) As Byte
            If Frequence < 42 Then Frequence = 49
            If Frequence > 74 Then Frequence = 49

            SetFrequence = ((Frequence * 89 - 2555) \ 32)
        End Function

        Function GetFrequence(ByVal Frequence As Byte) As Integer
            ' Bytes 151 and 250 are decoded as if they were 59, giving 1 + 4443 \ 89 = 50.
            ' Otherwise byte 56 gives 1 + 4347 \ 89 = 49.
            If Frequence = 151 Or Frequence = 250 Then Frequence = 59
            GetFrequence = 1 + ((Frequence * 32 + 2555) \ 89)
        End Function

        ''' <summary>
        ''' Requires at least 16 bytes: bytes 0 to 13 are summed, and the sum must equal the 16-bit
        ''' value stored low byte first in bytes 14 and 15.
        ''' </summary>
        Private Function TestChecksum(ByVal RawData() As Byte) As Boolean
            Dim Checksum As Integer
            Dim Checksum2 As Integer
            Dim Counter As Integer
            Dim Test As Boolean = False
            Checksum = 0
            For Counter = 0 To 13
                Checksum += CInt(RawData(Counter))
            Next
            ' Example: a sum of 300 matches only when byte 15 is 1 and byte 14 is 44.
            Checksum2 = (CInt(RawData(15)) * 256) + CInt(RawData(14))
            If Checksum = Checksum2 Then Test = True
            Return Test
        End Function

        Private Sub ConvertAqauatreamData(ByVal RawData() As Byte)
            Dim Voltage As Integer
            Dim Current As Integer
            Dim Reference As Integer
            If TestChecksum(RawData) Then
                m_ReadCounter = 0
                m_AquastreamConnected = True
                m_Version = CInt(RawData(1)) / 100
                ' Byte 13 scales both readings. A value of 0 gives a reference of 512; the largest
                ' is 767.
                Reference = RawData(13) + 512
                ' The raw voltage is high byte times 255 plus low byte. Example: bytes 5 and 4 of
                ' 4 and 100 give 1120, then 1120 * 10 * 512 = 5734400. Even the largest inputs
                ' stay below the Integer limit.
                Voltage = (CInt(RawData(5)) * 255) + CInt(RawData(4))
                Voltage = Voltage * 10 * Reference
                ' The Double quotient is assigned to an Integer, so it is rounded rather than
                ' truncated: 5734400 / 40860 = 140.34 becomes 140, and the next line stores 14.0.
                Voltage = Voltage / 40860
                m_Voltage = Voltage / 10
                ' Example: bytes 3 and 2 of 1 and 0 give 255, then 255 * 7 * 512 / 6810 = 134.2,
                ' which is stored as 134.
                Current = (CInt(RawData(3)) * 255) + CInt(RawData(2))
                Current = Current * 7 * Reference
                Current = Current / 6810
                m_Current = Current
                ' With the example values this is 134 / 1000 * 14.0 = 1.876.
                m_Power = m_Current / 1000 * m_Voltage
                m_FrequenceNow = GetFrequence(RawData(6))
                m_Status = RawData(0)

            Else
                ' The counter is incremented before each decode, so the connected flag drops only
                ' on the fifth consecutive bad frame after the last good one. The earlier readings
                ' are kept meanwhile.
                If m_ReadCounter > 4 Then
                    m_AquastreamConnected = False
                End If
            End If
        End Sub

    End Class

    ''' <summary>
    ''' Both decoders live as long as this object, so their failure counters span successive calls
    ''' to CreateStructureFromString.
    ''' </summary>
    Dim m_AquastreamData1 As New CAquastreamData
    Dim m_AquastreamData2 As New CAquastreamData


    '##########################################################################

    'Flash-Adress
    Property Flash_Adress() As Long
        Get
            Return m_Flash_Adress
        End Get
        Set(ByVal value As Long)
            m_Flash_Adress = value
        End Set
    End Property

    'Flash-Data
    Property Flash_Data() As String
        Get
            Return m_Flash_Data
        End Get
        Set(ByVal value As String)
            m_Flash_Data = value
        End Set
    End Property

    'Read Serialnumber Lock
    Property ReadLock() As Boolean
        Get
            Return m_ReadLock
        End Get
        Set(ByVal value As Boolean)
            m_ReadLock = value
        End Set
    End Property

    'LED PWM
    Property LedPwm() As Byte()
        Get
            ' Returns the internal array, so a caller's changes to indexes 1 to 8 go straight into
            ' the next OUTPUT or I2C frame.
            Return m_LedPwm
        End Get
        Set(ByVal value As Byte())
            ' The new array must allow indexes 1 to 8, because parsing and frame building read and
            ' write them.
            m_LedPwm = value
        End Set
    End Property

    'AMP PWM
    Property AmpPwm() As Byte()
        Get
            Return m_AmpPwm
        End Get
        Set(ByVal value As Byte())
            m_AmpPwm = value
        End Set
    End Property

    'AquastreamFreq
    Property AquastreamFreq() As Byte()
        Get
            ' Indexes 1 and 2 are sent at positions 22 and 23 of OUTPUT and I2C frames, and are
            ' overwritten by each parse.
            Return m_Aquastream
        End Get
        Set(ByVal value As Byte())
            m_Aquastream = value
        End Set
    End Property

    'EEprom RW-Buffer
    Property RwBuffer() As Byte()
        Get
            Return m_RwBuffer
        End Get
        Set(ByVal value As Byte())
            ' A replacement array needs at least 32 entries, since indexes 0 to 31 are both parsed
            ' and sent.
            m_RwBuffer = value
        End Set
    End Property

    Property LEDStatus() As Byte
        Get
            Return m_LEDStatus
        End Get
        Set(ByVal value As Byte)
            m_LEDStatus = value
        End Set
    End Property

    Property AMPStatus() As Byte
        Get
            Return m_AMPStatus
        End Get
        Set(ByVal value As Byte)
            m_AMPStatus = value
        End Set
    End Property

    Property RelaisStatus() As Byte
        Get
            Return m_RelaisStatus
        End Get
        Set(ByVal value As Byte)
            m_RelaisStatus = value
        End Set
    End Property

    Property SaveBuffer() As Byte()
        Get
            Return m_SaveBuffer
        End Get
        Set(ByVal value As Byte())
            ' A replacement array needs indexes 0 to 7. It is sent right before the private save
            ' status byte, which has no property.
            m_SaveBuffer = value
        End Set
    End Property

    ReadOnly Property I2CStatus() As I2CStatusRegister
        Get
            ' Changes only when CreateStructureFromString parses a new string.
            Return m_I2CStatus
        End Get
    End Property

    ReadOnly Property JumperSettings() As JumperSettingsRegister
        Get
            Return m_JumperSettings
        End Get
    End Property

    Property KeyPressed() As Byte
        Get
            Return m_KeyPressed
        End Get
        Set(ByVal value As Byte)
            m_KeyPressed = value
        End Set
    End Property

    ReadOnly Property KeyChange() As Byte
        Get
            ' Filled only by the parser, unlike KeyPressed, which callers may also set.
            Return m_KeyChange
        End Get
    End Property

    ReadOnly Property OS_Version() As Integer
        Get
            Return m_OS_Version
        End Get
    End Property

    ReadOnly Property FirmwareRevision() As Integer
        Get
            Return m_FirmwareRevision
        End Get
    End Property

    ReadOnly Property Flashcounter() As Integer
        Get
            Return m_Flashcounter
        End Get
    End Property

    ReadOnly Property HardwareRevision() As Integer
        Get
            Return m_HardwareRevision
        End Get
    End Property

    ReadOnly Property Serialnumber() As Integer
        Get
            Return m_Serialnumber
        End Get
    End Property

    ReadOnly Property ProductionMonth() As Byte
        Get
            Return m_ProductionMonth
        End Get
    End Property

    ReadOnly Property ProductionYear() As Byte
        Get
            Return m_ProductionYear
        End Get
    End Property

    ReadOnly Property RoBuffer() As Byte()
        Get
            ' The last 20 realtime bytes parsed, including the selector at index 16 that chose
            ' which Aquastream decoder received them.
            Return m_RoBuffer
        End Get
    End Property

    ReadOnly Property AquastreamData1() As CAquastreamData
        Get
            Return m_AquastreamData1
        End Get
    End Property
    ReadOnly Property AquastreamData2() As CAquastreamData
        Get
            Return m_AquastreamData2
        End Get
    End Property


    '#Region "Public Functions"
    Function CreateStructureFromString(ByVal RawData As String) As Boolean
        ' Starts at 0 and is advanced by every Get call. The full layout is 101 characters: state
        ' fields at 0 to 63, status and jumper at 64 to 67, five 16-bit values at 68 to 77, date
        ' at 78 and 79, realtime data at 80 to 99, then one discarded byte. If the string is too
        ' short, GetByte returns 0 without advancing, so the remaining fields become 0.
        Dim PositionCounter As Integer
        Dim Counter As Integer


        'Last byte is DUMMY

        For Counter = 1 To 8
            m_LedPwm(Counter) = TranslationFunctions.GetByte(RawData, PositionCounter)
        Next
        For Counter = 1 To 8
            m_AmpPwm(Counter) = TranslationFunctions.GetByte(RawData, PositionCounter)
        Next

        'AquastreamFreq
        Dummy = TranslationFunctions.GetByte(RawData, PositionCounter)
        ' Positions 16 and 17 are read and discarded.
        Dummy = TranslationFunctions.GetByte(RawData, PositionCounter)

        m_LEDStatus = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_AMPStatus = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_RelaisStatus = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_Aquastream(1) = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_Aquastream(2) = TranslationFunctions.GetByte(RawData, PositionCounter)

        For Counter = 0 To 7
            m_SaveBuffer(Counter) = TranslationFunctions.GetByte(RawData, PositionCounter)
        Next

        m_SaveStatus = TranslationFunctions.GetByte(RawData, PositionCounter)

        'RwBuffer
        For Counter = 0 To 31
            m_RwBuffer(Counter) = TranslationFunctions.GetByte(RawData, PositionCounter)
        Next
        m_I2CStatus = CType(TranslationFunctions.GetByte(RawData, PositionCounter), I2CStatusRegister)
        m_KeyPressed = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_KeyChange = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_JumperSettings = CType(TranslationFunctions.GetByte(RawData, PositionCounter), JumperSettingsRegister)
        ' Each 16-bit value is read most significant byte first. Example: characters with codes 1
        ' and 2 give 258.
        m_OS_Version = TranslationFunctions.GetInteger(RawData, PositionCounter)
        m_FirmwareRevision = TranslationFunctions.GetInteger(RawData, PositionCounter)
        m_HardwareRevision = TranslationFunctions.GetInteger(RawData, PositionCounter)
        m_Serialnumber = TranslationFunctions.GetInteger(RawData, PositionCounter)
        m_Flashcounter = TranslationFunctions.GetInteger(RawData, PositionCounter)
        m_ProductionMonth = TranslationFunctions.GetByte(RawData, PositionCounter)
        m_ProductionYear = TranslationFunctions.GetByte(RawData, PositionCounter)

        'RoBuffer
        For Counter = 0 To 19
            m_RoBuffer(Counter) = TranslationFunctions.GetByte(RawData, PositionCounter)
        Next
        Dummy = TranslationFunctions.GetByte(RawData, PositionCounter)

        ' Byte 16 of the realtime data selects the receiving decoder. A value of 1 goes to the
        ' first, 2 to the second, and any other value updates neither.
        If m_RoBuffer(16) = 1 Then
            m_AquastreamData1.RawData = m_RoBuffer
        ElseIf m_RoBuffer(16) = 2 Then
            m_AquastreamData2.RawData = m_RoBuffer
        End If

        ' Returns True regardless of input length or content.
        Return True
    End Function
    ''' <summary>
    ''' Every branch below produces 65 characters: the type byte plus 64 data characters. A type
    ''' that matches no branch returns Nothing.
    ''' </summary>
    Function CreateStringFromStructure(ByVal TransferType As TransferTypeRegister) As String
        'Last byte is DUMMY
        Dim Counter As Integer
        Dummy = &H0
        ' This branch echoes the state layout of a parsed string, shifted by one for the header.
        ' Aliases such as FinishTransfer or FlashCorectFirmware land here because they equal
        ' SAVEEEPROM or RESET.
        If TransferType = TransferTypeRegister.OUTPUT Or TransferType = TransferTypeRegister.SAVEEEPROM Or TransferType = TransferTypeRegister.BUTTON_ACK Or TransferType = TransferTypeRegister.RESET Then
            TranslationFunctions.AddByte(TransferType, CreateStringFromStructure)
            For Counter = 1 To 8
                TranslationFunctions.AddByte(m_LedPwm(Counter), CreateStringFromStructure)
            Next
            For Counter = 1 To 8
                TranslationFunctions.AddByte(m_AmpPwm(Counter), CreateStringFromStructure)
            Next

            'Aquasteram Frequence
            TranslationFunctions.AddByte(Dummy, CreateStringFromStructure)
            TranslationFunctions.AddByte(Dummy, CreateStringFromStructure)


            TranslationFunctions.AddByte(m_LEDStatus, CreateStringFromStructure)
            TranslationFunctions.AddByte(m_AMPStatus, CreateStringFromStructure)
            TranslationFunctions.AddByte(m_RelaisStatus, CreateStringFromStructure)
            TranslationFunctions.AddByte(m_Aquastream(1), CreateStringFromStructure)
            TranslationFunctions.AddByte(m_Aquastream(2), CreateStringFromStructure)
            For Counter = 0 To 7
                TranslationFunctions.AddByte(m_SaveBuffer(Counter), CreateStringFromStructure)
            Next
            TranslationFunctions.AddByte(m_SaveStatus, CreateStringFromStructure)
            For Counter = 0 To 31
                TranslationFunctions.AddByte(m_RwBuffer(Counter), CreateStringFromStructure)
            Next


        End If
        ' Builds the same layout as the branch above; only the header byte differs.
        If TransferType = TransferTypeRegister.I2C_READ Or TransferType = TransferTypeRegister.I2C_WRITE Then
            TranslationFunctions.AddByte(TransferType, CreateStringFromStructure)
            For Counter = 1 To 8
                TranslationFunctions.AddByte(m_LedPwm(Counter), CreateStringFromStructure)
            Next
            For Counter = 1 To 8
                TranslationFunctions.AddByte(m_AmpPwm(Counter), CreateStringFromStructure)
            Next

            'Aquastream Frequence
            TranslationFunctions.AddByte(Dummy, CreateStringFromStructure)
            TranslationFunctions.AddByte(Dummy, CreateStringFromStructure)

            TranslationFunctions.AddByte(m_LEDStatus, CreateStringFromStructure)
            TranslationFunctions.AddByte(m_AMPStatus, CreateStringFromStructure)
            TranslationFunctions.AddByte(m_RelaisStatus, CreateStringFromStructure)
            TranslationFunctions.AddByte(m_Aquastream(1), CreateStringFromStructure)
            TranslationFunctions.AddByte(m_Aquastream(2), CreateStringFromStructure)
            For Counter = 0 To 7
                TranslationFunctions.AddByte(m_SaveBuffer(Counter), CreateStringFromStructure)
            Next
            TranslationFunctions.AddByte(m_SaveStatus, CreateStringFromStructure)
            For Counter = 0 To 31
                TranslationFunctions.AddByte(m_RwBuffer(Counter), CreateStringFromStructure)
            Next

        End If
        ' Sends a fixed pattern of eight 26 values and 56 fill bytes of 255, ignoring the stored
        ' LED values.
        If TransferType = TransferTypeRegister.LEDOUT Then
            TranslationFunctions.AddByte(TransferType, CreateStringFromStructure)
            For Counter = 1 To 8
                TranslationFunctions.AddByte(26, CreateStringFromStructure)
            Next
            For Counter = 1 To 56
                TranslationFunctions.AddByte(255, CreateStringFromStructure)
            Next
        End If
        ' Same fixed shape as LEDOUT, with eight 15 values.
        If TransferType = TransferTypeRegister.AMPOUT Then
            TranslationFunctions.AddByte(TransferType, CreateStringFromStructure)
            For Counter = 1 To 8
                TranslationFunctions.AddByte(15, CreateStringFromStructure)
            Next
            For Counter = 1 To 56
                TranslationFunctions.AddByte(255, CreateStringFromStructure)
            Next
        End If
        If TransferType = TransferTypeRegister.FLASH Then
            TranslationFunctions.AddByte(TransferType, CreateStringFromStructure)
            ' Flash_Data is cut to 64 characters or padded with Chr(0). If it is Nothing, all 64
            ' characters are Chr(0).
            TranslationFunctions.AddString(m_Flash_Data, 64, CreateStringFromStructure)
        End If

    End Function


End Class
