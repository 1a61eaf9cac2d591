''' <summary>
''' Holds one device record and converts it to and from a flat string through TranslationFunctions.
''' CreateStructureFromString walks an incoming string with a single cursor and fills most fields in
''' a fixed order. CreateStringFromStructure builds an outgoing string whose content depends on the
''' transfer type. Most fields are read-only and change only through parsing. The writable buffer,
''' config, data and flash fields are what the outgoing message carries.
''' </summary>
Public Class tubemeter_Rev1

    Dim m_Flash_Adress As Long
    ''' <summary>
    ''' Sent as a 16-character block when the outgoing transfer type is FLASH; parsing never fills
    ''' it.
    ''' </summary>
    Dim m_Flash_Data As String
    ''' <summary>
    ''' Set from the first byte of each parsed message.
    ''' </summary>
    Dim m_ReadTransferType As TransferTypeRegister

    Dim m_RWBuffer As String
    ''' <summary>
    ''' Holds ConfigRegister bits; it is both parsed and sent as a single byte.
    ''' </summary>
    Dim m_Config As ConfigRegister
    Dim m_RWData As String

    Dim m_RawLevel As Integer
    Dim m_Level As Integer
    Dim m_LevelAvg As Integer
    Dim m_LevelMM As Byte
    Dim m_LevelWave As Byte

    Dim m_OS_Version As Integer
    Dim m_FirmwareRevision As Integer
    Dim m_HardwareRevision As Integer
    Dim m_Serialnumber As Integer
    Dim m_Flashcounter As Integer
    Dim m_ProductionMonth As Byte
    Dim m_ProductionYear As Byte
    Dim m_RoBuffer As String
    ''' <summary>
    ''' Receives the final byte of the incoming layout so the read sequence covers it; no property
    ''' exposes it.
    ''' </summary>
    Dim Dummy As Byte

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

    Public Property ReadTransferType() As TransferTypeRegister
        Get
            Return m_ReadTransferType
        End Get
        Set(ByVal Value As TransferTypeRegister)
            m_ReadTransferType = Value
        End Set
    End Property

    Public Property RWBuffer() As String
        Get
            Return m_RWBuffer
        End Get
        Set(ByVal Value As String)
            m_RWBuffer = Value
        End Set
    End Property

    Public Property Config() As ConfigRegister
        Get
            Return m_Config
        End Get
        Set(ByVal Value As ConfigRegister)
            m_Config = Value
        End Set
    End Property

    Public Property RWData() As String
        Get
            Return m_RWData
        End Get
        Set(ByVal Value As String)
            m_RWData = Value
        End Set
    End Property

    Public ReadOnly Property RawLevel() As Integer
        Get
            Return m_RawLevel
        End Get
    End Property

    Public ReadOnly Property Level() As Integer
        Get
            Return m_Level
        End Get
    End Property

    Public ReadOnly Property LevelAvg() As Integer
        Get
            Return m_LevelAvg
        End Get
    End Property

    Public ReadOnly Property LevelMM() As Byte
        Get
            Return m_LevelMM
        End Get
    End Property

    Public ReadOnly Property LevelWave() As Byte
        Get
            Return m_LevelWave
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

    Public ReadOnly Property ProductionYear() As Byte
        Get
            Return m_ProductionYear
        End Get
    End Property

    Public ReadOnly Property RoBuffer() As String
        Get
            Return m_RoBuffer
        End Get
    End Property

    ''' <summary>
    ''' FLASH and RESET are plain codes rather than bit values. The three later names are aliases
    ''' with identical values, so comparing against either name gives the same result.
    ''' </summary>
    <Flags()> _
    Public Enum TransferTypeRegister As Byte
        DATA = &H1
        FLASH = 100
        RESET = 101
        CompleateRegister = DATA
        FlashBoot = FLASH
        FlashEnd = RESET
    End Enum

    ''' <summary>
    ''' Bits can be combined: LEVEL_VIEW_MM Or LED_ON gives 6.
    ''' </summary>
    <Flags()> _
    Public Enum ConfigRegister As Byte
        LEVEL_VIEW_MM = &H2
        LED_ON = &H4
    End Enum

    ''' <summary>
    ''' All reads share the cursor myIndex, so the order of calls is the received layout, and
    ''' inserting or moving one shifts every later field. The sequence is a type byte, a
    ''' 16-character buffer, a config byte and 9-character data. Level and identity values follow,
    ''' then an 8-character block and one trailing byte. It returns True whatever the content.
    ''' </summary>
    Public Function CreateStructureFromString(ByVal RawData As String) As Boolean
        Dim myIndex As Integer
        m_ReadTransferType = TranslationFunctions.GetByte(RawData, myIndex)
        m_RWBuffer = TranslationFunctions.GetString(RawData, myIndex, 16)
        m_Config = TranslationFunctions.GetByte(RawData, myIndex)
        m_RWData = TranslationFunctions.GetString(RawData, myIndex, 9)
        m_RawLevel = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Level = TranslationFunctions.GetByte(RawData, myIndex)
        m_LevelAvg = TranslationFunctions.GetByte(RawData, myIndex)
        m_LevelMM = TranslationFunctions.GetByte(RawData, myIndex)
        m_LevelWave = TranslationFunctions.GetByte(RawData, myIndex)
        m_OS_Version = TranslationFunctions.GetInteger(RawData, myIndex)
        m_FirmwareRevision = TranslationFunctions.GetInteger(RawData, myIndex)
        m_HardwareRevision = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Serialnumber = TranslationFunctions.GetInteger(RawData, myIndex)
        m_Flashcounter = TranslationFunctions.GetInteger(RawData, myIndex)
        m_ProductionMonth = TranslationFunctions.GetByte(RawData, myIndex)
        m_ProductionYear = TranslationFunctions.GetByte(RawData, myIndex)
        m_RoBuffer = TranslationFunctions.GetString(RawData, myIndex, 8)
        Dummy = TranslationFunctions.GetByte(RawData, myIndex)
        Return True

    End Function

    ''' <summary>
    ''' The type byte always comes first. DATA and RESET append the buffer (16 characters), the
    ''' config byte and the data (9 characters), the same block CreateStructureFromString reads
    ''' right after the type byte. FLASH appends only 16 characters of flash data, and any other
    ''' value yields the type byte alone.
    ''' </summary>
    Public Function CreateStringFromStructure(ByVal TransferType As TransferTypeRegister) As String
        Dim RawData As String
        TranslationFunctions.AddByte(TransferType, RawData)
        If (TransferType = TransferTypeRegister.DATA Or _
            TransferType = TransferTypeRegister.RESET) Then
            TranslationFunctions.AddString(m_RWBuffer, 16, RawData)
            TranslationFunctions.AddByte(m_Config, RawData)
            TranslationFunctions.AddString(m_RWData, 9, RawData)
        End If
        If (TransferType = TransferTypeRegister.FLASH) Then
            TranslationFunctions.AddString(m_Flash_Data, 16, RawData)
        End If
        Return RawData
    End Function

End Class
