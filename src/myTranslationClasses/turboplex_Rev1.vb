''' <summary>
''' Models a controller's settings, live readings and six motor-data blocks, and converts them to
''' and from flat strings through TranslationFunctions. CreateStructureFromString reads the settings
''' in the same order that CreateStringFromStructure writes them after its type byte, then continues
''' with readings and identity values the outgoing side never sends. The 39-byte motor buffer is
''' parsed with the settings and handed to CheckAndCopyMotorData, which files a valid block into
''' MotorCurve and the timing fields and marks it in MotorDataActual. Umin clears those marks, so a
''' caller can reset them and then watch which of the six blocks arrive afresh.
''' </summary>
Public Class turboplex_Rev1

    Dim m_Flash_Adress As Long
    Dim m_Flash_Data As String
    Dim m_ReadTransferType As TransferTypeRegister
    ''' <summary>
    ''' Field initializers are the values reported until the first parse overwrites them.
    ''' </summary>
    Dim m_PumpMode As Byte = 1
    Dim m_PumpSetPower As Byte = 0
    Dim m_FanMinPower As Byte = 30
    Dim m_FanSetPower As Byte = 0
    Dim m_ReglerTime As Byte = 10
    Dim m_ReglerFaktor As Byte = 1
    Dim m_ReglerHysterese As Byte = 10
    ''' <summary>
    ''' Two-element arrays (indices 0 and 1); parsing and sending both touch exactly these two
    ''' slots.
    ''' </summary>
    Dim m_SensorB(1) As Integer
    Dim m_SensorOffset(1) As Integer
    Dim m_FanSetRpm As Integer = 0
    Dim m_FanMode As Integer = 0
    Dim m_ReglerTempMin As Integer = 20
    Dim m_ReglerTempMax As Integer = 40
    Dim m_ReglerTempSoll As Integer = 35
    ''' <summary>
    ''' Indices 0 to 38 give 39 bytes. Byte 0 selects the block, bytes 1 to 34 carry two curve rows,
    ''' bytes 35 to 37 carry timing or extra values, and byte 38 must repeat byte 0.
    ''' </summary>
    Dim m_MotorBuffer(38) As Byte
    Dim m_RoBuffer(38) As Byte
    ''' <summary>
    ''' Stored as raw unsigned 16-bit readings; the Temperatures property converts them to signed
    ''' values.
    ''' </summary>
    Dim m_Temperatures(2) As Integer
    Dim m_AdcValues(4) As Integer
    Dim m_FanSpeed As Integer
    Dim m_PumpSpeed As Integer
    Dim m_FanPower As Byte = 0
    Dim m_PumpPower As Byte = 0
    Dim m_Status(2) As Byte
    Dim m_FirmwareAVR As Integer = 100
    Dim m_FirmwareRevision As Integer = 100
    Dim m_HardwareRevision As Integer = 100
    Dim m_OS_Version As Integer = 100
    Dim m_Serialnumber As Integer = 1234
    Dim m_Flashcounter As Integer = 1
    Dim m_ProductionMonth As Byte = 5
    ''' <summary>
    ''' Holds the year as an offset; the property adds 2000.
    ''' </summary>
    Dim m_ProductionYear As Integer = 6
    Dim m_Flow As Long = 0
    ''' <summary>
    ''' Twelve rows of 17 bytes: motor block n (1 to 6) fills rows 2n-2 and 2n-1.
    ''' </summary>
    Dim m_MotorCurve(11, 16) As Byte
    Dim m_MotorOnTime As Integer
    Dim m_MotorOffTime As Integer
    Dim m_MotorRestartTime As Integer
    Dim m_MotorResKilla(2) As Byte
    Dim m_MotorResKillb(2) As Byte
    Dim m_MotorResKillc(2) As Byte
    ''' <summary>
    ''' One flag per motor block, index n-1 for block n, set when that block is copied in.
    ''' </summary>
    Dim m_MotorDataActual(5) As Boolean

    ''' <summary>
    ''' Clears all six received flags. After this call, a flag turns True again only when
    ''' CheckAndCopyMotorData accepts a fresh block with that number.
    ''' </summary>
    Public Sub Umin()
        Dim a As Integer
        For a = 0 To 5
            m_MotorDataActual(a) = False
        Next
    End Sub

    Public Property Flash_Adress() As Long
        Get
            Return m_Flash_Adress
        End Get
        Set(ByVal value As Long)
            m_Flash_Adress = value
        End Set
    End Property

    Public Property Flash_Data() As String
        Get
            Return m_Flash_Data
        End Get
        Set(ByVal value As String)
            m_Flash_Data = value
        End Set
    End Property

    Public WriteOnly Property ReadTransferType() As TransferTypeRegister
        Set(ByVal Value As TransferTypeRegister)
            m_ReadTransferType = Value
        End Set
    End Property

    Public Property PumpMode() As Byte
        Get
            Return m_PumpMode
        End Get
        Set(ByVal Value As Byte)
            m_PumpMode = Value
        End Set
    End Property

    Public Property PumpSetPower() As Byte
        Get
            Return m_PumpSetPower
        End Get
        Set(ByVal Value As Byte)
            m_PumpSetPower = Value
        End Set
    End Property

    Public Property FanMinPower() As Byte
        Get
            Return m_FanMinPower
        End Get
        Set(ByVal Value As Byte)
            m_FanMinPower = Value
        End Set
    End Property

    Public Property FanSetPower() As Byte
        Get
            Return m_FanSetPower
        End Get
        Set(ByVal Value As Byte)
            m_FanSetPower = Value
        End Set
    End Property

    Public Property ReglerTime() As Byte
        Get
            Return m_ReglerTime
        End Get
        Set(ByVal Value As Byte)
            m_ReglerTime = Value
        End Set
    End Property

    Public Property ReglerFaktor() As Byte
        Get
            Return m_ReglerFaktor
        End Get
        Set(ByVal Value As Byte)
            m_ReglerFaktor = Value
        End Set
    End Property

    Public Property ReglerHysterese() As Byte
        Get
            Return m_ReglerHysterese
        End Get
        Set(ByVal Value As Byte)
            m_ReglerHysterese = Value
        End Set
    End Property

    ''' <summary>
    ''' Get returns the stored array itself, so changing its elements alters what the next outgoing
    ''' message sends. Set replaces the array, and both conversions then index slots 0 and 1 of the
    ''' new one.
    ''' </summary>
    Public Property SensorB() As Integer()
        Get
            Return m_SensorB
        End Get
        Set(ByVal Value() As Integer)
            m_SensorB = Value
        End Set
    End Property

    Public Property SensorOffset() As Integer()
        Get
            Return m_SensorOffset
        End Get
        Set(ByVal Value() As Integer)
            m_SensorOffset = Value
        End Set
    End Property

    Public Property FanSetRpm() As Integer
        Get
            Return m_FanSetRpm
        End Get
        Set(ByVal Value As Integer)
            m_FanSetRpm = Value
        End Set
    End Property

    Public Property FanMode() As Integer
        Get
            Return m_FanMode
        End Get
        Set(ByVal Value As Integer)
            m_FanMode = Value
        End Set
    End Property

    Public Property ReglerTempSoll() As Integer
        Get
            Return m_ReglerTempSoll
        End Get
        Set(ByVal Value As Integer)
            m_ReglerTempSoll = Value
        End Set
    End Property

    Public Property ReglerTempMin() As Integer
        Get
            Return m_ReglerTempMin
        End Get
        Set(ByVal Value As Integer)
            m_ReglerTempMin = Value
        End Set
    End Property

    Public Property ReglerTempMax() As Integer
        Get
            Return m_ReglerTempMax
        End Get
        Set(ByVal Value As Integer)
            m_ReglerTempMax = Value
        End Set
    End Property

    ''' <summary>
    ''' Lets a caller place a motor block to be sent. CreateStringFromStructure writes all 39 bytes,
    ''' and the next parse overwrites them.
    ''' </summary>
    Public Property MotorBuffer() As Byte()
        Get
            Return m_MotorBuffer
        End Get
        Set(ByVal Value() As Byte)
            m_MotorBuffer = Value
        End Set
    End Property

    Public ReadOnly Property RoBuffer() As Byte()
        Get
            Return m_RoBuffer
        End Get
    End Property

    ''' <summary>
    ''' Works on a fresh array so the raw values stay unchanged. A reading above 32767 is treated as
    ''' a negative 16-bit two's-complement value: 65526 gives 65536 - 65526 = 10, then 0 - 10 = -10.
    ''' Only the first two slots are filled.
    ''' </summary>
    Public ReadOnly Property Temperatures() As Integer()
        Get
            Dim rmTemp(2) As Integer
            rmTemp(0) = m_Temperatures(0)
            rmTemp(1) = m_Temperatures(1)
            If rmTemp(0) > 32767 Then
                rmTemp(0) = 65536 - rmTemp(0) : rmTemp(0) = 0 - rmTemp(0)
            End If
            If rmTemp(1) > 32767 Then
                rmTemp(1) = 65536 - rmTemp(1) : rmTemp(1) = 0 - rmTemp(1)
            End If
            Return rmTemp
        End Get
    End Property

    Public ReadOnly Property AdcValues() As Integer()
        Get
            Return m_AdcValues
        End Get
    End Property

    Public ReadOnly Property FanSpeed() As Integer
        Get
            Return m_FanSpeed
        End Get
    End Property

    Public ReadOnly Property PumpSpeed() As Integer
        Get
            Return m_PumpSpeed
        End Get
    End Property

    Public ReadOnly Property FanPower() As Byte
        Get
            Return m_FanPower
        End Get
    End Property

    Public ReadOnly Property PumpPower() As Byte
        Get
            Return m_PumpPower
        End Get
    End Property
    Public ReadOnly Property Status() As Byte()
        Get
            Return m_Status
        End Get
    End Property

    Public ReadOnly Property FirmwareAVR() As Integer
        Get
            Return m_FirmwareAVR
        End Get
    End Property

    Public ReadOnly Property OS_Version() As Integer
        Get
            Return m_OS_Version
        End Get
    End Property

    Public ReadOnly Property FirmwareRevision() As Integer
        Get
            Return m_FirmwareRevision
        End Get
    End Property

    Public ReadOnly Property Flashcounter() As Integer
        Get
            Return m_Flashcounter
        End Get
    End Property

    Public ReadOnly Property HardwareRevision() As Integer
        Get
            Return m_HardwareRevision
        End Get
    End Property

    Public ReadOnly Property Serialnumber() As Integer
        Get
            Return m_Serialnumber
        End Get
    End Property

    Public ReadOnly Property ProductionMonth() As Byte
        Get
            Return m_ProductionMonth
        End Get
    End Property

    ''' <summary>
    ''' Adds 2000 to the stored offset on every read; the field itself is not changed.
    ''' </summary>
    Public ReadOnly Property ProductionYear() As Integer
        Get
            Return m_ProductionYear + 2000
        End Get
    End Property

    Public ReadOnly Property Flow() As Long
        Get
            Return m_Flow
        End Get
    End Property

    Public ReadOnly Property MotorCurve() As Byte(,)
        Get
            Return m_MotorCurve
        End Get
    End Property

    Public ReadOnly Property MotorOnTime() As Integer
        Get
            Return m_MotorOnTime
        End Get
    End Property

    Public ReadOnly Property MotorOffTime() As Integer
        Get
            Return m_MotorOffTime
        End Get
    End Property

    Public ReadOnly Property MotorRestartTime() As Integer
        Get
            Return m_MotorRestartTime
        End Get
    End Property

    ''' <summary>
    ''' The setter replaces the flag array; Umin and CheckAndCopyMotorData then index slots 0 to 5
    ''' of whatever array is held.
    ''' </summary>
    Public Property MotorDataActual() As Boolean()
        Get
            Return m_MotorDataActual
        End Get
        Set(ByVal value As Boolean())
            m_MotorDataActual = value
        End Set
    End Property

    Public ReadOnly Property MotorResKilla() As Byte()
        Get
            Return m_MotorResKilla
        End Get
    End Property

    Public ReadOnly Property MotorResKillb() As Byte()
        Get
            Return m_MotorResKillb
        End Get
    End Property

    Public ReadOnly Property MotorResKillc() As Byte()
        Get
            Return m_MotorResKillc
        End Get
    End Property

    ''' <summary>
    ''' Values are plain codes rather than bit values. DEFDATA, MOTORDATA and SAVEDATA all send the
    ''' same settings block, FLASH sends flash data, and RESET matches neither sending branch.
    ''' </summary>
    <Flags()> _
    Public Enum TransferTypeRegister As Byte
        DEFDATA = 99
        FLASH = 100
        RESET = 101
        MOTORDATA = 102
        SAVEDATA = 103
    End Enum

    ''' <summary>
    ''' Expects a 39-byte array whose byte 0 picks one of six blocks. For block n, bytes 1 to 17 go
    ''' to curve row 2n-2 and bytes 18 to 34 go to row 2n-1. Blocks 1 to 3 combine bytes 35 and 36
    ''' big-endian into the on, off or restart time, so 1 and 44 give 1*256+44 = 300. Blocks 4 to 6
    ''' copy bytes 35 to 37 into their three-byte array, and then the matching flag is set.
    ''' </summary>
    Private Sub CheckAndCopyMotorData(ByVal Data() As Byte)
        ' Se necessita almeno che glis start e gli stop siano ugual, altrimenti 255 compreso, quindi nessun pacchetto

        If Data(0) = Data(38) And Not Data(0) = 0 And Not Data(38) = 0 AndAlso Not Data(0) = 0 Then
            Dim i As Integer
            ' Reached only when the first and last bytes match and are nonzero. A block number
            ' above 6 falls through every branch and changes nothing.
            If Data(0) = 1 Then
                For i = 0 To 16
                    m_MotorCurve(0, i) = Data(i + 1)
                    m_MotorCurve(1, i) = Data(i + 1 + 17)
                Next
                m_MotorOnTime = Data(35) * 256 + Data(36)
                m_MotorDataActual(0) = True
            ElseIf Data(0) = 2 Then
                For i = 0 To 16
                    m_MotorCurve(2, i) = Data(i + 1)
                    m_MotorCurve(3, i) = Data(i + 1 + 17)
                Next
                m_MotorOffTime = Data(35) * 256 + Data(36)
                m_MotorDataActual(1) = True
            ElseIf Data(0) = 3 Then
                For i = 0 To 16
                    m_MotorCurve(4, i) = Data(i + 1)
                    m_MotorCurve(5, i) = Data(i + 1 + 17)
                Next
                m_MotorRestartTime = Data(35) * 256 + Data(36)
                m_MotorDataActual(2) = True
            ElseIf Data(0) = 4 Then
                For i = 0 To 16
                    m_MotorCurve(6, i) = Data(i + 1)
                    m_MotorCurve(7, i) = Data(i + 1 + 17)
                Next
                m_MotorResKilla(0) = Data(35) : m_MotorResKilla(1) = Data(36) : m_MotorResKilla(2) = Data(37)
                m_MotorDataActual(3) = True
            ElseIf Data(0) = 5 Then
                For i = 0 To 16
                    m_MotorCurve(8, i) = Data(i + 1)
                    m_MotorCurve(9, i) = Data(i + 1 + 17)
                Next
                m_MotorResKillb(0) = Data(35) : m_MotorResKillb(1) = Data(36) : m_MotorResKillb(2) = Data(37)
                m_MotorDataActual(4) = True
            ElseIf Data(0) = 6 Then
                For i = 0 To 16
                    m_MotorCurve(10, i) = Data(i + 1)
                    m_MotorCurve(11, i) = Data(i + 1 + 17)
                Next
                m_MotorResKillc(0) = Data(35) : m_MotorResKillc(1) = Data(36) : m_MotorResKillc(2) = Data(37)
                m_MotorDataActual(5) = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' One cursor, myIndex, serves every read, so the call order is the layout. Settings come
    ''' first, matching the outgoing settings block, then 39 motor bytes, two temperatures and four
    ''' ADC values. Speeds, firmware, powers, two status bytes, identity values and a long flow
    ''' value follow. It returns True whatever the content.
    ''' </summary>
    Public Function CreateStructureFromString(ByVal RawData As String) As Boolean
        Dim myIndex As Integer
        Dim a As Integer
        m_PumpMode = TranslationFunctions.GetByte(RawData, myIndex)
        m_PumpSetPower = TranslationFunctions.GetByte(RawData, myIndex)
        m_FanMinPower = TranslationFunctions.GetByte(RawData, myIndex)
        m_FanSetPower = TranslationFunctions.GetByte(RawData, myIndex)
        m_ReglerTime = TranslationFunctions.GetByte(RawData, myIndex)
        m_ReglerFaktor = TranslationFunctions.GetByte(RawData, myIndex)
        m_ReglerHysterese = TranslationFunctions.GetByte(RawData, myIndex)
        ' Sensor pairs and the remaining settings are read as integers, matching the AddInteger
        ' calls used when sending.
        m_SensorB(0) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_SensorB(1) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_SensorOffset(0) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_SensorOffset(1) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_FanSetRpm = TranslationFunctions.GetInteger(RawData, myIndex)
        m_FanMode = TranslationFunctions.GetInteger(RawData, myIndex)
        m_ReglerTempMin = TranslationFunctions.GetInteger(RawData, myIndex)
        m_ReglerTempMax = TranslationFunctions.GetInteger(RawData, myIndex)
        m_ReglerTempSoll = TranslationFunctions.GetInteger(RawData, myIndex)
        For a = 0 To 38
            m_MotorBuffer(a) = TranslationFunctions.GetByte(RawData, myIndex)
        Next
        ' A rejected block leaves earlier curve and timing values in place, while m_MotorBuffer
        ' still holds the new raw bytes.
        CheckAndCopyMotorData(m_MotorBuffer)

        m_Temperatures(0) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Temperatures(1) = TranslationFunctions.GetInteger(RawData, myIndex)

        m_AdcValues(0) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_AdcValues(1) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_AdcValues(2) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_AdcValues(3) = TranslationFunctions.GetInteger(RawData, myIndex)
        m_FanSpeed = TranslationFunctions.GetInteger(RawData, myIndex)
        m_PumpSpeed = TranslationFunctions.GetInteger(RawData, myIndex)
        m_FirmwareAVR = TranslationFunctions.GetInteger(RawData, myIndex)
        m_FanPower = TranslationFunctions.GetByte(RawData, myIndex)
        m_PumpPower = TranslationFunctions.GetByte(RawData, myIndex)
        m_Status(0) = TranslationFunctions.GetByte(RawData, myIndex)
        m_Status(1) = TranslationFunctions.GetByte(RawData, myIndex)
        m_FirmwareRevision = TranslationFunctions.GetInteger(RawData, myIndex)
        m_HardwareRevision = TranslationFunctions.GetInteger(RawData, myIndex)
        m_OS_Version = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Serialnumber = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Flashcounter = TranslationFunctions.GetInteger(RawData, myIndex)
        m_ProductionMonth = TranslationFunctions.GetByte(RawData, myIndex)
        m_ProductionYear = TranslationFunctions.GetByte(RawData, myIndex)
        ' Flow is the only long in the layout and comes last.
        m_Flow = TranslationFunctions.GetLong(RawData, myIndex)
        Return True
    End Function

    ''' <summary>
    ''' Every branch starts with the type byte. FLASH sends 64 characters of flash data. DEFDATA,
    ''' MOTORDATA and SAVEDATA send the seven byte settings, the nine integer settings and the
    ''' 39-byte motor buffer, in the order CreateStructureFromString reads them. RESET matches
    ''' neither branch, so nothing is appended for it.
    ''' </summary>
    Public Function CreateStringFromStructure(ByVal TransferType As TransferTypeRegister) As String
        Dim RawData As String
        Dim a As Integer
        If TransferType = TransferTypeRegister.FLASH Then
            TranslationFunctions.AddByte(TransferType, RawData)
            TranslationFunctions.AddString(m_Flash_Data, 64, RawData)
        End If
        If TransferType = TransferTypeRegister.DEFDATA Or _
          TransferType = TransferTypeRegister.MOTORDATA Or _
          TransferType = TransferTypeRegister.SAVEDATA Then
            TranslationFunctions.AddByte(TransferType, RawData)
            TranslationFunctions.AddByte(m_PumpMode, RawData)
            TranslationFunctions.AddByte(m_PumpSetPower, RawData)
            TranslationFunctions.AddByte(m_FanMinPower, RawData)
            TranslationFunctions.AddByte(m_FanSetPower, RawData)
            TranslationFunctions.AddByte(m_ReglerTime, RawData)
            TranslationFunctions.AddByte(m_ReglerFaktor, RawData)
            TranslationFunctions.AddByte(m_ReglerHysterese, RawData)
            TranslationFunctions.AddInteger(m_SensorB(0), RawData)
            TranslationFunctions.AddInteger(m_SensorB(1), RawData)
            TranslationFunctions.AddInteger(m_SensorOffset(0), RawData)
            TranslationFunctions.AddInteger(m_SensorOffset(1), RawData)
            TranslationFunctions.AddInteger(m_FanSetRpm, RawData)
            TranslationFunctions.AddInteger(m_FanMode, RawData)
            TranslationFunctions.AddInteger(m_ReglerTempMin, RawData)
            TranslationFunctions.AddInteger(m_ReglerTempMax, RawData)
            TranslationFunctions.AddInteger(m_ReglerTempSoll, RawData)
            ' Sends the buffer as it stands, whether it was parsed or set through MotorBuffer.
            For a = 0 To 38
                TranslationFunctions.AddByte(m_MotorBuffer(a), RawData)
            Next
        End If
        Return RawData
    End Function


End Class
