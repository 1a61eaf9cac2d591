Imports System.IO
Imports norvoza
Imports norvoza.DataBaseAccessDeclerations

''' <summary>Data-layer calls no window reaches, each against fresh databases built from the schema scripts.</summary>
Public Class DatabaseTests
    ''' <summary>
    ''' Prepare runs first, so each connection opens a freshly prepared name.mdb in the database
    ''' folder under the startup path.
    ''' </summary>
    Private Shared Function Connect(ByVal name As String) As DatabaseAccess
        ProgramFiles.Prepare()
        Dim db As New DatabaseAccess
        db.ConnectToDatabase(Path.Combine(Application.StartupPath, "database", name & ".mdb"), "")
        Return db
    End Function

    ''' <summary>The sample aquaero's report, with the two power sensors' powers set apart.</summary>
    Private Shared Function Aquaero() As myTranslationClasses.aquaero_Rev4
        ' Single throws unless exactly one line starts with "report=". Substring(7) drops that
        ' seven-character prefix and keeps the hex text.
        Dim hex As String = File.ReadAllLines(Path.Combine(Root, "stubs/devices/aquaero.dev")).Single(Function(l) l.StartsWith("report=")).Substring(7)
        ' Byte k is parsed from characters 2k and 2k+1 in base 16, so "0BBB" gives {&H0B, &HBB}.
        ' Integer division drops an odd trailing character.
        Dim report() As Byte = Enumerable.Range(0, hex.Length \ 2).Select(Function(k) Convert.ToByte(hex.Substring(2 * k, 2), 16)).ToArray()
        report(35) = 12
        report(37) = 34
        Dim data As New myTranslationClasses.aquaero_Rev4
        ' The bytes are decoded as code page 1252 text, the string form that
        ' CreateStructureFromString reads.
        data.CreateStructureFromString(Text.Encoding.GetEncoding(1252).GetString(report))
        Return data
    End Function

    <Fact>
    Public Sub AquaeroLogdataIsStoredReadScaledExportedAndDeleted()
        Dim db As DatabaseAccess = Connect("norvoza")
        Dim reading As myTranslationClasses.aquaero_Rev4 = Aquaero()
        ' The live reading for device 7 is converted once here. Every stored row read back below
        ' must equal it field by field.
        Dim live As myAquaero4LogData = db.Aquaero4ConvertDataToLogData(7, reading)
        Assert.NotEqual(reading.Powersensor_Power(1), reading.Powersensor_Power(2))
        Assert.Equal({reading.Powersensor_Power(1), reading.Powersensor_Power(2)}, {live.Powersensor(1), live.Powersensor(2)})

        ' Storing the same reading twice means the time-window query must find exactly two rows.
        Assert.True(db.Aquaero4AddLogdata(7, New ArrayList From {reading, reading}))
        Dim rows() As myAquaero4LogData = Nothing
        ' A window of one minute either side of now covers the rows that were just written.
        Assert.True(db.Aquaero4GetLogdataBySerial(7, Date.Now.AddMinutes(-1), Date.Now.AddMinutes(1), rows))
        Assert.Equal(2, rows.Length)
        ' Stored rows are scaled back as a live reading is converted.
        For Each stored As myAquaero4LogData In rows
            Assert.Equal(live.FanPower, stored.FanPower)
            Assert.Equal(live.SensorTemperature, stored.SensorTemperature)
            Assert.Equal(live.Flow, stored.Flow)
            Assert.Equal({live.AquastreamData(1).Voltage, live.AquastreamData(2).Current}, {stored.AquastreamData(1).Voltage, stored.AquastreamData(2).Current})
        Next

        Dim export As String = Path.GetTempFileName()
        ' The call returns the number of exported rows. The first table of the XML has a "Fan 1
        ' RPM" column with one entry per stored row.
        Assert.Equal(2, db.Aquaero4GetLogdataBySerialXml(7, Date.Now.AddMinutes(-1), Date.Now.AddMinutes(1), export))
        Dim exported As New DataSet
        exported.ReadXml(export)
        Assert.Equal({CStr(reading.Fan_RPM(1)), CStr(reading.Fan_RPM(1))}, exported.Tables(0).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Fan 1 RPM"))))

        ' Reading the file back shows the table "aquaero4LogData". Its voltage is the raw value
        ' divided by 10 with one decimal, so a raw 120 gives "12.0" in the current culture.
        db.Aquaero4WriteXmlDateset(7, reading, export)
        exported = New DataSet
        exported.ReadXml(export)
        Assert.Equal({CStr(reading.Fan_RPM(1)), (reading.aquastream_1_Voltage / 10).ToString("F1")},
                     {CStr(exported.Tables("aquaero4LogData").Rows(0)("Fan1Rpm")), CStr(exported.Tables("aquaero4LogData").Rows(0)("Aquastream1Voltage"))})

        ' After the delete, the query returns False, so a query that finds no rows reports failure
        ' rather than an empty array.
        Assert.True(db.Aquaero4DeleteLogdata(New myDeviceDataStruct With {.DeviceID = 7}, -1))
        Assert.False(db.Aquaero4GetLogdataBySerial(7, Date.Now.AddMinutes(-1), Date.Now.AddMinutes(1), rows))
    End Sub

    <Fact>
    Public Sub AquaeroSoftwareProfileIsAddedThenUpdated()
        Dim db As DatabaseAccess = Connect("norvozadata")
        Dim profile As myAquaeroSoftwareData
        ' With no profile stored, the get returns False. The first update then adds the profile
        ' and the second replaces it, and each is read back.
        Assert.False(db.AquaeroGetProfil(7, profile))
        For Each xml As String In {"<settings fan=""1""/>", "<settings fan=""2""/>"}
            Assert.True(db.AquaeroUpdateProfil(7, New myAquaeroSoftwareData With {.XmlSettings = xml}))
            Assert.True(db.AquaeroGetProfil(7, profile))
            Assert.Equal(xml, profile.XmlSettings)
        Next
    End Sub

    <Fact>
    Public Sub AquaeroHardwareProfilesAreAddedListedPerDeviceAndDeleted()
        Dim db As DatabaseAccess = Connect("norvozadata")
        Assert.True(db.AquaeroAddHardwareProfil(7, "silent", "01 02"))
        Assert.True(db.AquaeroAddHardwareProfil(7, "loud", "03 04"))
        Assert.True(db.AquaeroAddHardwareProfil(8, "other", "05"))
        Dim profiles As New ArrayList
        Assert.True(db.AquaeroGetHardwareProfile(7, profiles))
        Assert.Equal({"silent 01 02", "loud 03 04"}, profiles.Cast(Of myAquaeroProfilListData).Select(Function(p) p.ProfilName & " " & p.ProfilData))

        ' After deleting by the listed ProfilId, the same ArrayList holds only "loud", so the get
        ' refills the list rather than appending to it.
        Assert.True(db.AquaeroDeleteHardwareProfile(CType(profiles(0), myAquaeroProfilListData).ProfilId))
        db.AquaeroGetHardwareProfile(7, profiles)
        Assert.Equal({"loud"}, profiles.Cast(Of myAquaeroProfilListData).Select(Function(p) p.ProfilName))
    End Sub

    <Fact>
    Public Sub AquaeroTextsComeInTheChosenLanguage()
        Dim db As DatabaseAccess = Connect("norvoza")
        Assert.True(db.AquaeroAddLanguageString("aq_Fan", "Lüfter"))
        ' The text exists only in German, so English and an unknown key both give "".
        Assert.Equal({"Lüfter", "", ""}, {db.AquaeroGetLanguageString("aq_Fan", "Deutsch"), db.AquaeroGetLanguageString("aq_Fan", "English"), db.AquaeroGetLanguageString("aq_None", "Deutsch")})

        ' Firmware texts: stored with one trailing character, which the call strips.
        Sql("norvoza", "INSERT INTO [tblaquaero_Rev4_firmware_Language] VALUES ('Lüfter ', 6, 'Lüfter ', 'Fan '), ('Pumpe ', 5, 'Pumpe ', 'Pump ');")
        Dim firmware(), replacement() As String
        Dim length() As Integer
        ' The texts come back without their stored trailing space, in insertion order. The lengths
        ' are the stored numbers 6 and 5.
        Assert.True(db.Aquaero4GetFirmwareReplaceString(firmware, replacement, length, "English"))
        Assert.Equal({"Lüfter", "Pumpe"}, firmware)
        Assert.Equal({"Fan", "Pump"}, replacement)
        Assert.Equal({6, 5}, length)
    End Sub
End Class
