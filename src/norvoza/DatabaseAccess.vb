' Keeps one OleDb connection to a Jet (Access) database and offers typed read and write methods
' for its tables: device list, window placement, UI language texts, per-device log data, software
' and hardware profiles, macro steps and an IP list. Each method builds its own SELECT and fills a
' fresh DataTable through an OleDbDataAdapter. It then either copies columns into the caller's
' structures, or lets an OleDbCommandBuilder derive INSERT, UPDATE or DELETE from that SELECT and
' sends the row changes with Update. ConnectToDatabase must run before any member that queries,
' because all of them attach their commands to the shared myConnection field; the adapters open
' and close that connection themselves when it is closed. Failures come back as False, an empty
' string, 0 or -1, often with a German message box, while exceptions raised outside the Try blocks
' reach the caller.
Imports System.Data.OleDb
Imports System.Timers
Imports System.IO
Imports myTranslationClasses
Imports norvoza.DataBaseAccessDeclerations

Imports JRO

Public Class DatabaseAccess

    Dim LastAccess As Date

#Region " Datenbank Verbindungseigenschaften "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Datenbank Verbindungseigenschaften:                                                        ***
    '***    Alle Methoden zur Herstellung und Trennung der Verbindung zur Access-Datenbank             ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    Dim myConnection As OleDb.OleDbConnection
    ''' <summary>
    ''' Must run before any member that reads or writes, because all of them attach their commands
    ''' to myConnection. The field is replaced even when Open fails, so after a failed open it holds
    ''' a closed connection rather than Nothing. Later Fill or Update calls then try to open it
    ''' themselves and raise the error at that point.
    ''' </summary>
    Public Sub ConnectToDatabase(ByVal myDatabaseFilename As String, ByVal myDatabasePassword As String)
        ' GetConnection runs outside the Try, so an empty or Nothing file name (rejected by
        ' FileInfo) or a Nothing password throws to the caller instead of showing the message box.
        myConnection = GetConnection(New FileInfo(myDatabaseFilename), myDatabasePassword)
        Try
            ' Only a failure of Open itself is reported here. The method returns nothing, so the
            ' message box is the only sign that the database could not be opened.
            myConnection.Open()
        Catch
            MsgBox("Datenbank konnte nicht geöffnet werden!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
        End Try
    End Sub
    ''' <summary>
    ''' Compacts and repairs a Jet database file in place. It moves the file aside to a temporary
    ''' file and lets JRO write a compacted copy back under the original name. It returns a German
    ''' success text, or the exception message for I/O and COM failures. For any other exception it
    ''' shows the message, moves the temporary file back and rethrows.
    ''' </summary>
    Public Function compactAccessDB(ByVal DbFilname As String, Optional ByVal savePfad As String = "") As String
        ' StartupPath has no trailing separator, so one is appended here; the default save folder
        ' therefore already ends with a backslash.
        Dim AppPath As String = System.Windows.Forms.Application.StartupPath & "\"
        Dim returnString As String
        Dim DbFile As String = DbFilname
        Dim connStrOLD As String
        Dim newDbFile As String = Nothing
        Try
            ' A caller-supplied savePfad is joined to the file name without a separator. It must
            ' therefore end with a backslash itself, otherwise a folder named Temp yields a file
            ' called Temptmp.mdb in the parent folder.
            If savePfad.Equals("") Then savePfad = AppPath
            ' The temporary name is fixed. If a tmp.mdb is already in that folder, File.Move fails
            ' with an IOException before anything has changed, and only the message is returned.
            newDbFile = savePfad & "tmp.mdb"
            ' Moving the file frees its original path, because CompactDatabase writes a new file
            ' and fails when the destination already exists. The database must not be held open by
            ' another connection or process while it is moved.
            File.Move(DbFilname, newDbFile)
            connStrOLD = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & newDbFile & " ;"
            Dim connStrNEW As String = "Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DbFilname & " ;"
            Dim jetEngine As New JRO.JetEngine
            ' Reads the moved copy and writes the compacted result to the original path. On
            ' success the database is back at DbFilname, and the Delete below removes the
            ' temporary copy.
            jetEngine.CompactDatabase(connStrOLD, connStrNEW)
            File.Delete(newDbFile)
            returnString = "Datenbank " & Environment.NewLine & "erfolgreich repariert und komprimiert!"
        Catch ex As System.IO.IOException
            ' An IOException can come from the first Move, before anything changed, or from the
            ' Delete after a successful compaction. In both cases the database file is at its
            ' original path and only the message is returned.
            returnString = ex.Message
        Catch ex2 As System.Runtime.InteropServices.COMException
            returnString = ex2.Message
            ' When the Jet engine raises a COM error, the moved file is put back at its original
            ' path before the message is returned, so the database stays where callers expect it.
            If File.Exists(newDbFile) Then File.Move(newDbFile, DbFilname)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            ' Same restore as for COM errors, done before rethrowing so that the database is back
            ' in place when the exception reaches the caller.
            If File.Exists(newDbFile) Then File.Move(newDbFile, DbFilname)
            Throw ex
        End Try
        Return returnString
    End Function
    ''' <summary>
    ''' Builds the Jet connection string as key=value pairs separated by semicolons. The database
    ''' password travels in Jet OLEDB:Database Password, while the separate Password key is left
    ''' empty. The connection is only created here, not opened; ConnectToDatabase opens it.
    ''' </summary>
    Private Function GetConnection(ByVal AccessDatabaseName As FileInfo, ByVal myDatabasePassword As String) As OleDb.OleDbConnection
        Dim connectionStrings As String = "Jet OLEDB:Global Partial Bulk Ops=2;"
        connectionStrings += "Jet OLEDB:Registry Path=;"
        connectionStrings += "Jet OLEDB:Database Locking Mode=1;"
        ' ToString on a Nothing password throws NullReferenceException, so a database without a
        ' password needs an empty string here, not Nothing.
        connectionStrings += "Jet OLEDB:Database Password=" & myDatabasePassword.ToString & ";"
        ' FullName turns a relative file name into an absolute path, resolved against the current
        ' directory at the time of the call.
        connectionStrings += "Data Source=" & AccessDatabaseName.FullName & ";Password=" & ";"
        connectionStrings += "Jet OLEDB:Engine Type=5;"
        connectionStrings += "Jet OLEDB:Global Bulk Transactions=1;"
        connectionStrings += "Provider=""Microsoft.Jet.OLEDB.4.0"";"
        connectionStrings += "Jet OLEDB:System database=;"
        connectionStrings += "Jet OLEDB:SFP=False;"
        connectionStrings += "Extended Properties=;"
        ' Share Deny None opens the file without stopping other connections or processes from
        ' opening the same database at the same time.
        connectionStrings += "Mode=Share Deny None;"
        connectionStrings += "Jet OLEDB:New Database Password=;"
        connectionStrings += "Jet OLEDB:Create System Database=False;"
        connectionStrings += "Jet OLEDB:Compact Without Replica Repair=False;"
        connectionStrings += "User ID=Admin;"
        connectionStrings += "Jet OLEDB:Encrypt Database=False"
        Return New OleDb.OleDbConnection _
            (connectionStrings)
    End Function
    ''' <summary>
    ''' Requires ConnectToDatabase to have run, since myConnection is Nothing before that and
    ''' reading State would throw NullReferenceException. On a connection that is already closed the
    ''' call does nothing.
    ''' </summary>
    Public Sub DisconnectFromDatabase()
        If myConnection.State <> ConnectionState.Closed Then
            myConnection.Close()
        End If
    End Sub
    ''' <summary>
    ''' Uses the folder of the executing assembly's file. This is not the same source as
    ''' Application.StartupPath used in compactAccessDB, although both often point to the same
    ''' folder.
    ''' </summary>
    Public Function GetStartUpPath() As DirectoryInfo
        Return New DirectoryInfo(Path.GetDirectoryName(Reflection.Assembly.GetExecutingAssembly().Location))
    End Function
    ''' <summary>
    ''' Returns a field as String and maps a database Null to the empty string. Non-text values are
    ''' converted implicitly, so an integer 42 becomes "42". An unknown field name throws
    ''' ArgumentException from the DataRow indexer. Text columns are read through this helper
    ''' throughout the class, because assigning DBNull directly to a String throws
    ''' InvalidCastException.
    ''' </summary>
    Public Function GetDBStr(ByVal Source As System.Data.DataRow, ByVal Fieldname As String) As String
        If Source(Fieldname) IsNot System.DBNull.Value Then
            Return Source(Fieldname)
        Else
            Return ""
        End If
    End Function
    ''' <summary>
    ''' The grid's DataSource must be a DataTable; CType throws InvalidCastException for any other
    ''' bound object, and a grid without data source makes dt.Columns throw NullReferenceException.
    ''' </summary>
    Private Sub SetDateFormatInDataGrid(ByVal dg As System.Windows.Forms.DataGrid, ByVal Format As String)
        Dim dt As DataTable = CType(dg.DataSource, DataTable)
        If dg.TableStyles.Count > 0 Then
            dg.TableStyles.Clear()
        End If
        ' Column styles are matched to data columns by their position i, so the grid's column
        ' styles must follow the table's column order.
        For i As Integer = 0 To dt.Columns.Count - 1
            Dim dc As DataColumn = dt.Columns(i)
            If dc.DataType Is GetType(System.DateTime) Then
                Dim dgts As DataGridColumnStyle = dg.TableStyles(0).GridColumnStyles(i)
                If Not dgts Is Nothing And dgts.GetType Is GetType(DataGridTextBoxColumn) Then
                    DirectCast(dgts, DataGridTextBoxColumn).Format = Format
                End If
            End If
        Next
    End Sub
#End Region

#Region " Methoden: tbl Devices"
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl Devices:                                                                     ***
    '***    Methode zum auslesen von Geräte Informationen                                              ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Geräte Informationen eines bestimmten grätetyps                        ***
    '****************************************************************************************************
    Public Function GetDeviceInformationByConnectionType(ByVal ConnectionType As Integer, ByRef DeviceData() As myDeviceDataStruct) As Boolean
        ' Loads every tblDevicelist row whose Device Type equals ConnectionType into DeviceData,
        ' one array element per row. It returns False with DeviceData unchanged when nothing
        ' matches, and True after all rows are copied. The query has no ORDER BY, so element order
        ' follows whatever order the database returns.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand

        ' Alle Geräte auslesen ...
        Command.CommandText = "SELECT * FROM [tblDevicelist]" & _
                              "WHERE [Device Type]=" & ConnectionType
        ' The integer is concatenated into the SQL text, so ConnectionType 3 yields
        ' ...[tblDevicelist]WHERE [Device Type]=3. The closing bracket ends the table name, so no
        ' space is needed before WHERE.
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        ' Fill runs before the Try, so an OleDbException from the query itself reaches the caller
        ' instead of the message box below. Fill opens the shared connection if it is closed and
        ' closes it again afterwards.
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Dim i As Integer
        Try
            If Data.Rows.Count = 0 Then Return False
            ' ReDim without Preserve discards whatever the caller's array held. For 3 rows it
            ' becomes DeviceData(0 To 2), and every element is overwritten below.
            ReDim DeviceData(Data.Rows.Count - 1)

            For i = 0 To Data.Rows.Count - 1
                Row = Data.Rows(i)
                With DeviceData(i)
                    ' Columns read through Row() directly must not be Null. Assigning DBNull to a
                    ' numeric or Boolean field throws InvalidCastException, which the
                    ' OleDbException handler does not catch. Only the columns passed through
                    ' GetDBStr tolerate Null.
                    .DeviceID = Row("Device ID")
                    .ProductName = GetDBStr(Row, "Product Name")
                    .DeviceSerial = GetDBStr(Row, "Device Serial")
                    .DeviceName = GetDBStr(Row, "Device Name")
                    .DeviceHardwareVersion = Row("Device Hardware Version")
                    .DeviceOSVersion = Row("Device OS Version")
                    .DeviceFirmwareVersion = Row("Device Firmware Version")
                    .DeviceProfil = Row("Device Profil")
                    .DeviceLogging = Row("Device Logging")
                    .DeviceLoggingTimer = Row("Device Logging Timer")
                    .DeviceConnection = GetDBStr(Row, "Device Connection")
                    .DeviceConnectionString = GetDBStr(Row, "Device Connection String")
                    .DeviceReadTimer = Row("Device Read Timer")
                    .DeviceType = Row("Device Type")
                    .NetworkSendPort = Row("NetworkSendPort")
                    .NetworkRecivePort = Row("NetworkRecivePort")
                    .NetworkAccess = Row("NetworkAccess")
                    .NetworkAccessName = GetDBStr(Row, "NetworkAccessName")
                    .NetworkWriteAccess = Row("NetworkWriteAccess")
                    .NetworkUseReadPassword = Row("NetworkUseReadPassword")
                    .NetworkUseWritePassword = Row("NetworkUseWritePassword")
                    .NetworkReadPassword = GetDBStr(Row, "NetworkReadPassword")
                    .NetworkWritePasswort = GetDBStr(Row, "NetworkWritePasswort")
                End With
            Next i
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräte-Informationen (ByConnectionType)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen aller Geräte Informationen                                               ***
    '****************************************************************************************************
    Public Function GetDeviceInformation_ByName(ByVal ProductName As String, _
                                                    ByVal DeviceSerial As String, _
                                                    ByRef DeviceData As myDeviceDataStruct) As Boolean
        ' Returns the tblDevicelist row whose Product Name and Device Serial both match, copied
        ' into DeviceData. It returns False and leaves DeviceData unchanged when no row matches.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ' Alle Geräte auslesen ...
        Command.CommandText = "SELECT * FROM [tblDevicelist] WHERE " & _
                              "[Product Name]=?" & _
                                            " AND [Device Serial]=?" & _
                              " ORDER BY [Device ID]"
        ' OLE DB binds ? markers by position and ignores the names, so the parameters must be
        ' added in the order the markers appear. Both values are trimmed, so stored values
        ' with surrounding spaces do not match. Nothing in either argument throws
        ' NullReferenceException on Trim.
        Command.Parameters.AddWithValue("@ProductName", ProductName.Trim)
        Command.Parameters.AddWithValue("@DeviceSerial", DeviceSerial.Trim)
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        ' When several rows match, the ORDER BY [Device ID] makes Rows(0) the one with the lowest
        ' Device ID, and the others are ignored.
        myAdapter.Fill(Data)
        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return False
            Row = Data.Rows(0)
                With DeviceData
                    ' This field mapping appears in five device readers: ByConnectionType, ByName,
                    ' BySerial, ByKey and GetDevicesToShow. All five must be kept in step when a
                    ' column is added to tblDevicelist.
                    .DeviceID = Row("Device ID")
                    .ProductName = GetDBStr(Row, "Product Name")
                    .DeviceSerial = GetDBStr(Row, "Device Serial")
                    .DeviceName = GetDBStr(Row, "Device Name")
                    .DeviceHardwareVersion = Row("Device Hardware Version")
                    .DeviceOSVersion = Row("Device OS Version")
                    .DeviceFirmwareVersion = Row("Device Firmware Version")
                    .DeviceProfil = Row("Device Profil")
                    .DeviceLogging = Row("Device Logging")
                    .DeviceLoggingTimer = Row("Device Logging Timer")
                    .DeviceConnection = GetDBStr(Row, "Device Connection")
                    .DeviceConnectionString = GetDBStr(Row, "Device Connection String")
                    .DeviceReadTimer = Row("Device Read Timer")
                    .DeviceType = Row("Device Type")
                    .NetworkSendPort = Row("NetworkSendPort")
                    .NetworkRecivePort = Row("NetworkRecivePort")
                    .NetworkAccess = Row("NetworkAccess")
                    .NetworkAccessName = GetDBStr(Row, "NetworkAccessName")
                    .NetworkWriteAccess = Row("NetworkWriteAccess")
                    .NetworkUseReadPassword = Row("NetworkUseReadPassword")
                    .NetworkUseWritePassword = Row("NetworkUseWritePassword")
                    .NetworkReadPassword = GetDBStr(Row, "NetworkReadPassword")
                    .NetworkWritePasswort = GetDBStr(Row, "NetworkWritePasswort")
                End With

            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräte-Informationen (ByName)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen aller Geräte Informationen                                               ***
    '****************************************************************************************************
    Public Function GetDeviceInformation_BySerial(ByVal DeviceSerial As Integer, _
                                                    ByRef DeviceData As myDeviceDataStruct) As Boolean
        ' Looks up a device by a serial number given as an Integer. The number is written into the
        ' SQL between double quotes and compared as text: 4711 yields [Device Serial]="4711". A
        ' stored serial with leading zeros or surrounding spaces, such as "04711", therefore does
        ' not match.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ' Alle Geräte auslesen ...
        Command.CommandText = "SELECT * FROM [tblDevicelist] WHERE " & _
                              "[Device Serial]=" & Chr(34) & DeviceSerial.ToString & Chr(34) & _
                              " ORDER BY [Device ID]"
        ' Like the other readers, the query is filled outside the Try, so an OleDbException from
        ' it goes to the caller.
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)
        Dim Row As DataRow
        Try
            ' Of several rows with the same serial, the lowest Device ID wins because of the ORDER
            ' BY; an empty result returns False and leaves DeviceData as it was.
            If Data.Rows.Count = 0 Then Return False
            Row = Data.Rows(0)
            With DeviceData
                .DeviceID = Row("Device ID")
                .ProductName = GetDBStr(Row, "Product Name")
                .DeviceSerial = GetDBStr(Row, "Device Serial")
                .DeviceName = GetDBStr(Row, "Device Name")
                .DeviceHardwareVersion = Row("Device Hardware Version")
                .DeviceOSVersion = Row("Device OS Version")
                .DeviceFirmwareVersion = Row("Device Firmware Version")
                .DeviceProfil = Row("Device Profil")
                .DeviceLogging = Row("Device Logging")
                .DeviceLoggingTimer = Row("Device Logging Timer")
                .DeviceConnection = GetDBStr(Row, "Device Connection")
                .DeviceConnectionString = GetDBStr(Row, "Device Connection String")
                .DeviceReadTimer = Row("Device Read Timer")
                .DeviceType = Row("Device Type")
                .NetworkSendPort = Row("NetworkSendPort")
                .NetworkRecivePort = Row("NetworkRecivePort")
                .NetworkAccess = Row("NetworkAccess")
                .NetworkAccessName = GetDBStr(Row, "NetworkAccessName")
                .NetworkWriteAccess = Row("NetworkWriteAccess")
                .NetworkUseReadPassword = Row("NetworkUseReadPassword")
                .NetworkUseWritePassword = Row("NetworkUseWritePassword")
                .NetworkReadPassword = GetDBStr(Row, "NetworkReadPassword")
                .NetworkWritePasswort = GetDBStr(Row, "NetworkWritePasswort")
            End With

            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräte-Informationen (BySerial)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der Geräte Informationen über den Key                                   ***
    '****************************************************************************************************
    Public Function GetDeviceInformation_ByKey(ByVal Key As Integer, _
                                                    ByRef DeviceData As myDeviceDataStruct) As Boolean
        ' Reads the device whose Device ID equals Key. The key goes into the SQL as a number, so
        ' Key 12 yields [Device ID]=12. Only the first row returned is copied, and False is
        ' returned with DeviceData unchanged when the key is unknown.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        ' Alle Geräte auslesen ...
        Command.CommandText = "SELECT * FROM [tblDevicelist] WHERE " & _
                              "[Device ID]=" & Key.ToString
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)
        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return False
            Row = Data.Rows(0)
            With DeviceData
                .DeviceID = Row("Device ID")
                .ProductName = GetDBStr(Row, "Product Name")
                .DeviceSerial = GetDBStr(Row, "Device Serial")
                .DeviceName = GetDBStr(Row, "Device Name")
                .DeviceHardwareVersion = Row("Device Hardware Version")
                .DeviceOSVersion = Row("Device OS Version")
                .DeviceFirmwareVersion = Row("Device Firmware Version")
                .DeviceProfil = Row("Device Profil")
                .DeviceLogging = Row("Device Logging")
                .DeviceLoggingTimer = Row("Device Logging Timer")
                .DeviceConnection = GetDBStr(Row, "Device Connection")
                .DeviceConnectionString = GetDBStr(Row, "Device Connection String")
                .DeviceReadTimer = Row("Device Read Timer")
                .DeviceType = Row("Device Type")
                .NetworkSendPort = Row("NetworkSendPort")
                .NetworkRecivePort = Row("NetworkRecivePort")
                .NetworkAccess = Row("NetworkAccess")
                .NetworkAccessName = GetDBStr(Row, "NetworkAccessName")
                .NetworkWriteAccess = Row("NetworkWriteAccess")
                .NetworkUseReadPassword = Row("NetworkUseReadPassword")
                .NetworkUseWritePassword = Row("NetworkUseWritePassword")
                .NetworkReadPassword = GetDBStr(Row, "NetworkReadPassword")
                .NetworkWritePasswort = GetDBStr(Row, "NetworkWritePasswort")
            End With

            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräteinformationen (ByKey)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen aller aktuell anzuzeigenden Geräte Informationen                         ***
    '****************************************************************************************************
    Public Function GetDevicesToShow(ByRef DeviceData() As myDeviceDataStruct) As Boolean
        ' Reads every row of tblDevicelist, with no filter at all, using the same mapping as the
        ' other device readers. An empty table gives False and leaves DeviceData untouched.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand

        ' Alle Geräte auslesen ...
        Command.CommandText = "SELECT * FROM [tblDevicelist]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Dim i As Integer
        Try
            If Data.Rows.Count = 0 Then Return False
            ReDim DeviceData(Data.Rows.Count - 1)

            For i = 0 To Data.Rows.Count - 1
                Row = Data.Rows(i)
                With DeviceData(i)
                    .DeviceID = Row("Device ID")
                    .ProductName = GetDBStr(Row, "Product Name")
                    .DeviceSerial = GetDBStr(Row, "Device Serial")
                    .DeviceName = GetDBStr(Row, "Device Name")
                    .DeviceHardwareVersion = Row("Device Hardware Version")
                    .DeviceOSVersion = Row("Device OS Version")
                    .DeviceFirmwareVersion = Row("Device Firmware Version")
                    .DeviceProfil = Row("Device Profil")
                    .DeviceLogging = Row("Device Logging")
                    .DeviceLoggingTimer = Row("Device Logging Timer")
                    .DeviceConnection = GetDBStr(Row, "Device Connection")
                    .DeviceConnectionString = GetDBStr(Row, "Device Connection String")
                    .DeviceReadTimer = Row("Device Read Timer")
                    .DeviceType = Row("Device Type")
                    .NetworkSendPort = Row("NetworkSendPort")
                    .NetworkRecivePort = Row("NetworkRecivePort")
                    .NetworkAccess = Row("NetworkAccess")
                    .NetworkAccessName = GetDBStr(Row, "NetworkAccessName")
                    .NetworkWriteAccess = Row("NetworkWriteAccess")
                    .NetworkUseReadPassword = Row("NetworkUseReadPassword")
                    .NetworkUseWritePassword = Row("NetworkUseWritePassword")
                    .NetworkReadPassword = GetDBStr(Row, "NetworkReadPassword")
                    .NetworkWritePasswort = GetDBStr(Row, "NetworkWritePasswort")
                End With
            Next i
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräte-Informationen (ToShow)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Anlegen der Geräte Informationen                                                  ***
    '****************************************************************************************************
    Public Function AddDeviceInformation(ByVal DeviceData As myDeviceDataStruct) As Boolean
        ' Inserts one tblDevicelist row built from DeviceData. Device ID is not copied from the
        ' structure; every other field of the structure is written to its column.
        Dim DataAdapter As OleDb.OleDbDataAdapter
        Dim DataTable As New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Command.CommandText = "SELECT * FROM [tblDevicelist]"
        Command.Connection = myConnection

        DataAdapter = New OleDb.OleDbDataAdapter(Command)
        ' FillSchema loads only column definitions and key information, no rows. NewRow therefore
        ' gets the table's columns and types, and Update later has exactly one Added row to send.
        DataAdapter.FillSchema(DataTable, SchemaType.Source)
        ' The builder attaches itself to the adapter and generates the INSERT statement from the
        ' SELECT text when Update first needs it.
        builder = New OleDb.OleDbCommandBuilder(DataAdapter)
        ' Bracket quoting is needed because column names such as Device Serial contain spaces. The
        ' quote characters must be set before the builder generates any command, because they
        ' cannot be changed once a command exists.
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        ' Each assignment below converts the structure's value to the column type. A value the
        ' column cannot take throws ArgumentException here, outside the Try.
        Row = DataTable.NewRow
        Row("Product Name") = DeviceData.ProductName
        Row("Device Serial") = DeviceData.DeviceSerial
        Row("Device Name") = DeviceData.DeviceName
        Row("Device Hardware Version") = DeviceData.DeviceHardwareVersion
        Row("Device OS Version") = DeviceData.DeviceOSVersion
        Row("Device Firmware Version") = DeviceData.DeviceFirmwareVersion
        Row("Device Profil") = DeviceData.DeviceProfil
        Row("Device Logging") = DeviceData.DeviceLogging
        Row("Device Logging Timer") = DeviceData.DeviceLoggingTimer
        Row("Device Connection") = DeviceData.DeviceConnection
        Row("Device Connection String") = DeviceData.DeviceConnectionString
        Row("Device Read Timer") = DeviceData.DeviceReadTimer
        Row("Device Type") = DeviceData.DeviceType
        Row("NetworkSendPort") = DeviceData.NetworkSendPort
        Row("NetworkRecivePort") = DeviceData.NetworkRecivePort
        Row("NetworkAccess") = DeviceData.NetworkAccess
        Row("NetworkAccessName") = DeviceData.NetworkAccessName
        Row("NetworkWriteAccess") = DeviceData.NetworkWriteAccess
        Row("NetworkUseReadPassword") = DeviceData.NetworkUseReadPassword
        Row("NetworkUseWritePassword") = DeviceData.NetworkUseWritePassword
        Row("NetworkReadPassword") = DeviceData.NetworkReadPassword
        Row("NetworkWritePasswort") = DeviceData.NetworkWritePasswort

        Try
            DataTable.Rows.Add(Row)
            ' Rows.Add checks the constraints that FillSchema copied from the table, such as
            ' columns that may not be Null. A violation throws a data exception that is not an
            ' OleDbException and reaches the caller. Update then sends a single INSERT for the
            ' Added row.
            DataAdapter.Update(DataTable)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Ändern der Geräte Informationen eines Bestimmten Gerätes                          ***
    '****************************************************************************************************
    Public Function UpdateDeviceInformation(ByVal DeviceData As myDeviceDataStruct) As Boolean
        ' Overwrites every stored field of the device whose Device ID equals DeviceData.DeviceID
        ' with the structure's values. It returns False when no such row exists, and True after
        ' Update succeeds.
        Dim DataTable As New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblDevicelist] WHERE " & _
                              "[Device ID]=" & DeviceData.DeviceID
        Command.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = Command
        Adapter.Fill(DataTable)
        ' The builder derives the UPDATE from this SELECT, so the SELECT has to return the table's
        ' primary key. Without key information GetUpdateCommand throws InvalidOperationException.
        builder = New OleDb.OleDbCommandBuilder(Adapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        ' Generates the UPDATE now and writes its SQL text to the console. The call is outside the
        ' Try, so a table without key information throws here before any row is changed.
        Console.WriteLine(builder.GetUpdateCommand().CommandText)

        Try
            If DataTable.Rows.Count = 0 Then Return False

            Row = DataTable.Rows(0)
            Row("Product Name") = DeviceData.ProductName
            Row("Device Serial") = DeviceData.DeviceSerial
            Row("Device Name") = DeviceData.DeviceName
            Row("Device Hardware Version") = DeviceData.DeviceHardwareVersion
            Row("Device OS Version") = DeviceData.DeviceOSVersion
            Row("Device Firmware Version") = DeviceData.DeviceFirmwareVersion
            Row("Device Profil") = DeviceData.DeviceProfil
            Row("Device Logging") = DeviceData.DeviceLogging
            Row("Device Logging Timer") = DeviceData.DeviceLoggingTimer
            Row("Device Connection") = DeviceData.DeviceConnection
            Row("Device Connection String") = DeviceData.DeviceConnectionString
            Row("Device Read Timer") = DeviceData.DeviceReadTimer
            Row("Device Type") = DeviceData.DeviceType
            Row("NetworkSendPort") = DeviceData.NetworkSendPort
            Row("NetworkRecivePort") = DeviceData.NetworkRecivePort
            Row("NetworkAccess") = DeviceData.NetworkAccess
            Row("NetworkAccessName") = DeviceData.NetworkAccessName
            Row("NetworkWriteAccess") = DeviceData.NetworkWriteAccess
            Row("NetworkUseReadPassword") = DeviceData.NetworkUseReadPassword
            Row("NetworkUseWritePassword") = DeviceData.NetworkUseWritePassword
            Row("NetworkReadPassword") = DeviceData.NetworkReadPassword
            Row("NetworkWritePasswort") = DeviceData.NetworkWritePasswort


            ' The generated UPDATE compares the original values read by Fill. If the row changed
            ' in the database in between, Update throws DBConcurrencyException, which is not an
            ' OleDbException and reaches the caller.
            Adapter.Update(DataTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Ändern eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum löschen aller Geräte verbindungs Informationen                                    ***
    '****************************************************************************************************
    Public Function ResetDeviceConnectionData() As Boolean
        ' Writes the text "no connection" into Device Connection for every tblDevicelist row,
        ' leaving all other columns as they are. It returns False for an empty table.
        Dim DataTable As New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblDevicelist]"
        Command.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = Command
        Adapter.Fill(DataTable)
        builder = New OleDb.OleDbCommandBuilder(Adapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Console.WriteLine(builder.GetUpdateCommand().CommandText)

        Try
            If DataTable.Rows.Count = 0 Then Return False
            For i As Integer = 0 To DataTable.Rows.Count - 1
                Row = DataTable.Rows(i)
                Row("Device Connection") = "no connection"
                ' Update runs once per loop pass. Rows already sent are accepted and no longer
                ' count as changed, so pass i sends only row i; 3 rows give three calls with one
                ' UPDATE each.
                Adapter.Update(DataTable)
            Next

            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen der Verbindungsdaten!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Löschen der Geräte Informationen                                                  ***
    '****************************************************************************************************
    Public Function DeleteDeviceInformation(ByVal DeviceData As myDeviceDataStruct) As Boolean
        ' Deletes the tblDevicelist row whose Device ID equals DeviceData.DeviceID; no other table
        ' is touched by this method. It returns False before the Try when the row is not found.
        Dim DataTable = New DataTable
        Dim Command = New OleDb.OleDbCommand
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblDevicelist] WHERE " & _
                              "[Device ID]=" & DeviceData.DeviceID
        Command.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = Command
        Adapter.Fill(DataTable)
        builder = New OleDb.OleDbCommandBuilder(Adapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"
        If DataTable.Rows.Count = 0 Then Return False
        Try
            ' Delete only marks the row. The DELETE statement is built by the builder above and
            ' sent by Update.
            DataTable.Rows(0).Delete()
            Adapter.Update(DataTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
#End Region

#Region " Methoden: Control Centertabelle "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: Control Centertabelle:                                                           ***
    '***    Methoden zum auslesen, löschen, schreiben von Fensterparamtern                             ***
    '***    der norvoza                                                                              ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Fenster Informationen                                               ***
    '****************************************************************************************************
    Public Function GetWindowParamter(ByVal DeviceID As Integer, _
                                  ByRef WindowParameter As myWindowParameterStruct) As Boolean
        ' Reads the window settings stored for a device, looked up by Device ID, and copies the
        ' first matching tblWindowlist row into WindowParameter. It returns False and leaves
        ' WindowParameter unchanged when the device has no row. LoadWindowParameter relies on that
        ' result to decide whether to create one.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand

        Command.CommandText = "SELECT * FROM [tblWindowlist] WHERE " & _
                              "[Device ID]=" & DeviceID.ToString
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)
        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return False
            Row = Data.Rows(0)
            With WindowParameter
                ' Window ID is read back here. UpdateWindowParameter and DeleteWindowParameter
                ' find the row by this value, not by Device ID, so it must be kept in the
                ' structure between calls.
                .WindowID = Row("Window ID")
                .DeviceID = Row("Device ID")
                .Position_X = Row("Position X")
                .Position_Y = Row("Position Y")
                .Size_X = Row("Size X")
                .Size_Y = Row("Size Y")
                ' The two layout columns may be Null and become empty strings. The position, size
                ' and state columns are assigned directly and must hold values.
                .DockManager_Layout = GetDBStr(Row, "Dock Manager Layout")
                .DockTab_Layout = GetDBStr(Row, "Dock Tab Layout")
                .Status = Row("Window State")
            End With
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Fensterinformationen !", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Anlegen der Fenster Informationen                                                 ***
    '****************************************************************************************************
    Public Function AddWindowParameter(ByVal WindowParameter As myWindowParameterStruct) As Boolean
        ' Inserts one tblWindowlist row. Window ID is not written, so the caller must read the row
        ' back, as LoadWindowParameter does, to learn the ID for later updates.
        Dim DataAdapter As OleDb.OleDbDataAdapter
        Dim DataTable As New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblWindowlist]"
        Command.Connection = myConnection

        DataAdapter = New OleDb.OleDbDataAdapter(Command)
        DataAdapter.FillSchema(DataTable, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(DataAdapter)

        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = DataTable.NewRow
        ' Negative positions are stored as 0: a form at X -8 is saved with X 0. Sizes are stored
        ' as given, without any check.
        If WindowParameter.Position_X < 0 Then WindowParameter.Position_X = 0
        If WindowParameter.Position_Y < 0 Then WindowParameter.Position_Y = 0

        Row("Device ID") = WindowParameter.DeviceID
        Row("Position X") = WindowParameter.Position_X
        Row("Position Y") = WindowParameter.Position_Y
        Row("Size X") = WindowParameter.Size_X
        Row("Size Y") = WindowParameter.Size_Y
        Row("Dock Manager Layout") = WindowParameter.DockManager_Layout
        Row("Dock Tab Layout") = WindowParameter.DockTab_Layout
        Row("Window State") = WindowParameter.Status

        Try
            DataTable.Rows.Add(Row)
            DataAdapter.Update(DataTable)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Fensters-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Ändern der Fenster Informationen                                                  ***
    '****************************************************************************************************
    Public Function UpdateWindowParameter(ByVal WindowParameter As myWindowParameterStruct) As Boolean
        Dim DataTable As New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim builder As OleDb.OleDbCommandBuilder
        ' Rewrites the tblWindowlist row found by WindowParameter.WindowID, including its Device
        ' ID column. A WindowID that matches no row makes the method return False without writing
        ' anything.
        Command.CommandText = "SELECT * FROM [tblWindowlist] WHERE " & _
                              "[Window ID]=" & WindowParameter.WindowID
        Command.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = Command
        Adapter.Fill(DataTable)
        builder = New OleDb.OleDbCommandBuilder(Adapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Console.WriteLine(builder.GetUpdateCommand().CommandText)

        Try
            If DataTable.Rows.Count = 0 Then Return False
            Row = DataTable.Rows(0)
            ' Same clamping as in AddWindowParameter, so a window saved partly beyond the left or
            ' top edge is restored at 0 on that axis.
            If WindowParameter.Position_X < 0 Then WindowParameter.Position_X = 0
            If WindowParameter.Position_Y < 0 Then WindowParameter.Position_Y = 0

            Row("Device ID") = WindowParameter.DeviceID
            Row("Position X") = WindowParameter.Position_X
            Row("Position Y") = WindowParameter.Position_Y
            Row("Size X") = WindowParameter.Size_X
            Row("Size Y") = WindowParameter.Size_Y
            Row("Dock Manager Layout") = WindowParameter.DockManager_Layout
            Row("Dock Tab Layout") = WindowParameter.DockTab_Layout
            Row("Window State") = WindowParameter.Status

            ' As in UpdateDeviceInformation, a DBConcurrencyException for a row changed since Fill
            ' is not caught here.
            Adapter.Update(DataTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Ändern eines Fenster-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Löschen der Fenster Informationen                                                 ***
    '****************************************************************************************************
    Public Function DeleteWindowParameter(ByVal WindowParameter As myWindowParameterStruct) As Boolean
        ' Deletes the tblWindowlist row whose Window ID matches; the Device ID in WindowParameter
        ' plays no part. It returns False when no row matches.
        Dim DataTable = New DataTable
        Dim Command = New OleDb.OleDbCommand
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblWindowlist] WHERE " & _
                              "[Window ID]=" & WindowParameter.WindowID
        Command.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = Command
        Adapter.Fill(DataTable)
        builder = New OleDb.OleDbCommandBuilder(Adapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"
        If DataTable.Rows.Count = 0 Then Return False
        Try
            DataTable.Rows(0).Delete()
            Adapter.Update(DataTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen eines Fenster-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode liefert den Windows static als FormWindowState zurück                                 ***
    '****************************************************************************************************
    Public Function GetWindowState(ByVal State As Integer) As FormWindowState
        ' Turns the integer stored in Window State back into a FormWindowState. Any value other
        ' than the three Window_ constants falls back to Normal, so an unknown stored number
        ' restores a normal window.
        Select Case State
            Case Window_Normal
                Return FormWindowState.Normal
            Case Window_Minimized
                Return FormWindowState.Minimized
            Case Window_Maximized
                Return FormWindowState.Maximized
            Case Else
                Return FormWindowState.Normal
        End Select
    End Function
    '****************************************************************************************************
    '**** Methode liefert den Windows state als korrekten static Wert als Integer                       ***
    '****************************************************************************************************
    Public Function SetWindowState(ByVal Window As Form) As Integer
        ' The inverse of GetWindowState: it maps the form's current state to the Window_ constant
        ' that is stored. A round trip through both methods gives back the same state for Normal,
        ' Minimized and Maximized.
        Select Case Window.WindowState
            Case FormWindowState.Normal
                Return Window_Normal
            Case FormWindowState.Minimized
                Return Window_Minimized
            Case FormWindowState.Maximized
                Return Window_Maximized
            Case Else
                Return Window_Normal
        End Select
    End Function
    '****************************************************************************************************
    '**** SubMethode zum speichern der Windows Parameter                                               ***
    '****************************************************************************************************
    Public Sub SetMainWindowParameter(ByVal WindowParameter As myWindowParameterStruct, ByVal Form As System.Windows.Forms.Form)
        ' Saves the form's position and state, but not its size. The update goes through the
        ' DatabaseAccess instance held in frm_Main.DataBaseIntern, not through this instance. It
        ' needs WindowParameter.WindowID of an existing row, as set by LoadWindowParameter;
        ' otherwise no row matches and nothing is stored.
        WindowParameter.Position_X = Form.Location.X
        WindowParameter.Position_Y = Form.Location.Y
        WindowParameter.Status = norvoza.frm_Main.DataBaseIntern.SetWindowState(Form)
        norvoza.frm_Main.DataBaseIntern.UpdateWindowParameter(WindowParameter)
    End Sub
    '****************************************************************************************************
    '**** SubMethode zum speichern der Windows Parameter                                               ***
    '****************************************************************************************************
    Public Sub SetWindowParameter(ByVal WindowParameter As myWindowParameterStruct, ByVal Form As System.Windows.Forms.Form)
        ' Like SetMainWindowParameter, but also stores the form's current width and height. It
        ' goes through the same frm_Main.DataBaseIntern instance and needs the same valid Window
        ' ID.
        WindowParameter.Position_X = Form.Location.X
        WindowParameter.Position_Y = Form.Location.Y
        WindowParameter.Size_X = Form.Width
        WindowParameter.Size_Y = Form.Height
        WindowParameter.Status = norvoza.frm_Main.DataBaseIntern.SetWindowState(Form)
        norvoza.frm_Main.DataBaseIntern.UpdateWindowParameter(WindowParameter)
    End Sub
    '****************************************************************************************************
    '**** Submethode zum schreiben der Windows Paramtere                                               ***
    '****************************************************************************************************
    Public Sub LoadWindowParameter(ByRef WindowParameter As myWindowParameterStruct, ByRef Form As Form)
        ' Restores a form from its saved window row, or creates that row on first use.
        ' WindowParameter.DeviceID must be set on entry. On return WindowParameter holds the row's
        ' values, including the Window ID that later saves need.
        Dim NewPoint As Point
        Dim NewSize As Size
        ' GetWindowParamter fills WindowParameter by reference when the row exists, so the Else
        ' branch below reads the stored values straight from the same variable.
        If Not GetWindowParamter(WindowParameter.DeviceID, WindowParameter) Then
            ' First use: the form's current bounds and state become the stored defaults, so the
            ' form itself is not moved or resized on this call.
            WindowParameter.Position_X = Form.Location.X
            WindowParameter.Position_Y = Form.Location.Y
            WindowParameter.Size_X = Form.Width
            WindowParameter.Size_Y = Form.Height
            WindowParameter.Status = norvoza.frm_Main.DataBaseIntern.SetWindowState(Form)
            ' Insert, then read back. The insert does not return the new Window ID, and the second
            ' lookup copies it into WindowParameter. If the insert failed, the lookup finds
            ' nothing and WindowID keeps the value it had on entry.
            AddWindowParameter(WindowParameter)
            GetWindowParamter(WindowParameter.DeviceID, WindowParameter)
        Else
            ' Stored values are applied without checking them against the current screens. Only
            ' negative positions were cut to 0 when they were saved.
            NewPoint.X = WindowParameter.Position_X
            NewPoint.Y = WindowParameter.Position_Y
            NewSize.Width = WindowParameter.Size_X
            NewSize.Height = WindowParameter.Size_Y
            Form.Location = NewPoint
            Form.Size = NewSize
            ' The state is applied after location and size, so a stored Window_Maximized value
            ' maximizes the form as the last step.
            Form.WindowState = GetWindowState(WindowParameter.Status)
        End If
    End Sub

#End Region

#Region " Methoden: Software Language "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: Software Language:                                                               ***
    '***    Methoden zum auslesen und schreiben von Software Language-Informationen                    ***
    '***    der norvoza                                                                              ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Sprachausgabe aus der Datenbank                                     ***
    '****************************************************************************************************
    Public Function NorvozaGetLanguageString(ByVal ObjectName As String, ByVal Language As String) As String
        ' Looks up a UI text in tblnorvoza_SoftwareLanguage. The row is chosen by Objektname and
        ' the column by Language, which must be the name of a language column such as Deutsch. A
        ' missing key or a Null cell gives an empty string. An unknown column name throws
        ' ArgumentException from GetDBStr, which is not caught.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Command.CommandText = "SELECT * FROM [tblnorvoza_SoftwareLanguage]" & _
                              "WHERE [Objektname]=?"
        ' The key is bound as a parameter, so quotes in ObjectName need no escaping. ToString on a
        ' Nothing argument throws NullReferenceException before the query runs.
        Command.Parameters.AddWithValue("@Objektname", ObjectName.ToString)

        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Try
            ' With duplicate keys only the first row returned is used, since the query has no
            ' ORDER BY.
            If Data.Rows.Count = 0 Then Return ""
            Row = Data.Rows(0)
            Return GetDBStr(Row, Language)

        Catch ex As OleDb.OleDbException
            Return ""
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Anlegen der Sprach Informationen                                                  ***
    '****************************************************************************************************
    Public Function NorvozaAddLanguageString(ByVal KeyName As String, ByVal Text As String) As Boolean
        ' Adds one text row with the key in Objektname and the text only in the Deutsch column.
        ' Other language columns stay empty, so lookups in another language return an empty string
        ' for this key. The result starts as True and changes only through the empty-key check or
        ' a failed insert.
        Dim DataAdapter As OleDb.OleDbDataAdapter
        Dim DataTable = New DataTable
        Dim Row As DataRow
        Dim Command = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        NorvozaAddLanguageString = True
        ' An empty key returns False without touching the database. A Nothing key throws
        ' NullReferenceException on Length.
        If KeyName.Length = 0 Then Return False

        Command.CommandText = "SELECT * FROM [tblnorvoza_SoftwareLanguage]"
        Command.Connection = myConnection

        DataAdapter = New OleDb.OleDbDataAdapter(Command)
        DataAdapter.FillSchema(DataTable, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(DataAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = DataTable.NewRow
        Row("Objektname") = KeyName
        Row("Deutsch") = Text

        Try
            DataTable.Rows.Add(Row)
            ' No check for an existing key is made. Whether a duplicate Objektname is rejected
            ' depends on the table's constraints; a rejection shows the message and returns False.
            DataAdapter.Update(DataTable)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Sprachdatensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            NorvozaAddLanguageString = False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der Sprach Datei aus der Datenbank                                      ***
    '****************************************************************************************************
    Public Function NorvozaGetLanguageList(ByRef Data() As myLanguage) As Boolean
        ' Reads every row of tblLanguage into a new array, one myLanguage object per row holding
        ' the language name and its Use flag. It returns False and leaves Data unchanged when the
        ' table is empty. Row order is whatever the database returns, and
        ' AquaeroUpdateLanguageList depends on that order when it writes the flags back.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim DataTable As DataTable = New DataTable
        Dim myCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Language As myLanguage
        Dim Row As DataRow
        Dim i As Integer

        myCommand.CommandText = "SELECT * FROM [tblLanguage]"
        myCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = myCommand
        myAdapter.Fill(DataTable)

        Try
            If DataTable.Rows.Count = 0 Then Return False
            ReDim Data(DataTable.Rows.Count - 1)

            For i = 0 To DataTable.Rows.Count - 1
                ' Each element is created before its fields are set, so no returned element is
                ' Nothing.
                Data(i) = New myLanguage()
                Row = DataTable.Rows(i)
                With Data(i)
                    ' Daten zuordnen ...
                    .Sprache = GetDBStr(Row, "Sprache")
                    ' Use is assigned directly, not through GetDBStr, so it must not be Null.
                    .Load = Row("Use")
                End With
                ' Schritt weiter ...
            Next i
            ' Fertig ...
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräte-Informationen (ByName)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Ändern der Sprachliste in der Datenbank                                          ***
    '****************************************************************************************************
    Public Function AquaeroUpdateLanguageList(ByVal LoadLanguage As String, ByRef Data() As myLanguage) As Boolean
        ' Marks the language named LoadLanguage as the one to use and writes all Sprache and Use
        ' values from Data back into tblLanguage. Data is ByRef, so the caller's elements get
        ' their Load flags changed as well.
        Dim DataTable As DataTable = New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblLanguage]"
        Command.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = Command
        Adapter.Fill(DataTable)
        builder = New OleDb.OleDbCommandBuilder(Adapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Console.WriteLine(builder.GetUpdateCommand().CommandText)

        Try
            If DataTable.Rows.Count = 0 Then Return False

            ' Exactly the entries whose Sprache equals LoadLanguage get Load True, and all others
            ' get False. For example, English over the list Deutsch, English gives False, True. If
            ' no name matches, every entry ends up False and is stored that way.
            For i As Integer = 0 To Data.Length - 1
                If Data(i).Sprache = LoadLanguage Then
                    Data(i).Load = True
                Else
                    Data(i).Load = False
                End If
            Next
            ' Rows are paired with Data by position, not by name. Data must hold the list from
            ' NorvozaGetLanguageList in the same order, with at least as many entries as the
            ' table has rows. Otherwise the index throws IndexOutOfRangeException, which is
            ' not caught.
            For i As Integer = 0 To DataTable.Rows.Count - 1
                Row = DataTable.Rows(i)
                Row("Sprache") = Data(i).Sprache
                Row("Use") = Data(i).Load
            Next
            ' A single Update sends one UPDATE for each row the loop above left marked as
            ' modified.
            Adapter.Update(DataTable)
            Return True
        Catch ex As OleDb.OleDbException
            AquaeroUpdateLanguageList = False
            MsgBox("Datenbank Fehler beim Ändern eines Sprach-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
#End Region

#Region " Methoden: tbl_aquaero Rev.4 "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_aquaero Rev.4:                                                               ***
    '***    Methoden zum auslesen und schreiben von Logdaten der aquaero hardware Revision 4           ***
    '***    der norvoza                                                                              ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    Private Aquaero4Schema As OleDb.OleDbDataAdapter
    '****************************************************************************************************
    '**** Methode zum Auslesen der aquaero Rev.4 Logdaten über sich bestimmten Zeitraum               ***
    '****************************************************************************************************
    Public Function Aquaero4GetLogdataBySerialXml(ByVal DeviceID As Integer, _
                                   ByVal StartTime As Date, _
                                   ByVal EndTime As Date, _
                                   ByVal FileName As String) As Integer
        ' Exports one device's Rev4 log rows between StartTime and EndTime, both ends inclusive
        ' and ordered by Time, to an XML file. It returns the number of rows written. It returns 0
        ' both when no rows match and when writing fails, because every exception inside the Try
        ' becomes 0.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand

        Command.CommandText = "SELECT * FROM [tblaquaero_Rev4_Logdata] WHERE " & _
                              "[Device ID]=" & DeviceID & _
                              " AND [Time]>=" & StartTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " AND [Time]<=" & EndTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " ORDER BY [Time]"
        ' Times are written as Jet date literals of the form #MM/dd/yyyy HH:mm:ss#. The quoted
        ' slashes stay literal whatever the culture's date separator is, and Jet reads such
        ' literals month first. Fractions of a second are dropped.
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        ' Fill is outside the Try, so an OleDbException from the query reaches the caller rather
        ' than becoming 0.
        myAdapter.Fill(Data)


        Try

            If Data.Rows.Count = 0 Then Return 0

            Dim [Set] As System.Data.DataSet = New System.Data.DataSet()
            ' Data has no table name, so the DataSet assigns a generated one on Add, and that name
            ' becomes the element name of every row in the XML.
            [Set].Tables.Add(Data)
            ' WriteXml with a file name replaces an existing file of that name and writes the data
            ' without an inline schema.
            [Set].WriteXml(FileName)

            Return Data.Rows.Count

        Catch ex As Exception


            Return 0
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Schreiben der Logdaten des aquaero Rev.4                                         ***
    '****************************************************************************************************
    Public Function Aquaero4WriteXmlDateset(ByVal DeviceID As Integer, _
                                            ByVal aquaeroData As myTranslationClasses.aquaero_Rev4, _
                                            ByVal FileName As String) As Boolean
        ' Builds a one-row table from the live aquaeroData values, already formatted as display
        ' text, and writes it as XML to FileName. Numbers are formatted with the current culture,
        ' so the decimal separator in the file follows the machine's settings. Nothing is read
        ' from or written to the database.
        Dim FrequenceAS1 As Integer
        Dim FrequenceAS2 As Integer
        Dim [Set] As System.Data.DataSet = New System.Data.DataSet("aquaero4LogData")
        Dim LogTable As DataTable = New DataTable("aquaero4LogData")
        Dim Row As DataRow

        ' aquastream 1: Frequenz bestimmen ...
        FrequenceAS1 = System.Convert.ToInt32(aquaeroData.aquastream_1_RawData(6))
        ' Element 6 of the raw data is rescaled. The division yields a Double that is rounded when
        ' stored in the Integer. Raw 100 gives (64*32)/89 = 23.01, plus 42 = 65.01, stored as 65,
        ' and raw 36 gives exactly 42.
        FrequenceAS1 = (((FrequenceAS1 - 36) * 32) / 89) + 42
        ' aquastream 2: Frequenz bestimmen ...
        FrequenceAS2 = System.Convert.ToInt32(aquaeroData.aquastream_2_RawData(6))
        ' Same rescaling for the second unit's raw data, element 6 as well.
        FrequenceAS2 = (((FrequenceAS2 - 36) * 32) / 89) + 42

        ' The order of the column adds below fixes the order of the elements inside each row of
        ' the written XML.
        [Set].Tables.Add(LogTable)
        ' Every column except the four RPM columns holds preformatted text. The values are
        ' therefore fixed in the culture active at write time and cannot be reformatted by readers
        ' of the file.
        LogTable.Columns.Add("Date", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Time", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Sensor1", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Sensor2", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Sensor3", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Sensor4", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Sensor5", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Sensor6", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Fan1Rpm", System.Type.GetType("System.Int32"))
        LogTable.Columns.Add("Fan2Rpm", System.Type.GetType("System.Int32"))
        LogTable.Columns.Add("Fan3Rpm", System.Type.GetType("System.Int32"))
        LogTable.Columns.Add("Fan4Rpm", System.Type.GetType("System.Int32"))
        LogTable.Columns.Add("Fan1Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Fan2Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Fan3Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Fan4Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Led1Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Led2Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Flow1Hour", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Flow1Minute", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Flow2Hour", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Flow2Minute", System.Type.GetType("System.String"))
        LogTable.Columns.Add("TubemeterLevel", System.Type.GetType("System.String"))
        LogTable.Columns.Add("TubemeterWave", System.Type.GetType("System.String"))
        LogTable.Columns.Add("PowerSensor1", System.Type.GetType("System.String"))
        LogTable.Columns.Add("PowerSensor2", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream1Voltage", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream1Current", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream1Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream1Frequence", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream2Voltage", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream2Current", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream2Power", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Aquastream2Frequence", System.Type.GetType("System.String"))

        Row = LogTable.NewRow

        With aquaeroData
            ' Date and time come from the clock at write time, not from the device data. They use
            ' the culture's short date and long time formats.
            Row("Date") = Date.Now.Date.ToShortDateString
            Row("Time") = Date.Now.ToLongTimeString
            ' A raw temperature of exactly 20000 is written as the placeholder text instead of a
            ' number. Other values are divided by 10 and shown with two decimals, so 235 becomes
            ' 23.50.
            If .Sensor_Temp(1) = 20000 Then
                Row("Sensor1") = "---,--"
            Else
                Row("Sensor1") = (.Sensor_Temp(1) / 10).ToString("F2")
            End If
            If .Sensor_Temp(2) = 20000 Then
                Row("Sensor2") = "---,--"
            Else
                Row("Sensor2") = (.Sensor_Temp(2) / 10).ToString("F2")
            End If
            If .Sensor_Temp(3) = 20000 Then
                Row("Sensor3") = "---,--"
            Else
                Row("Sensor3") = (.Sensor_Temp(3) / 10).ToString("F2")
            End If
            If .Sensor_Temp(4) = 20000 Then
                Row("Sensor4") = "---,--"
            Else
                Row("Sensor4") = (.Sensor_Temp(4) / 10).ToString("F2")
            End If
            If .Sensor_Temp(5) = 20000 Then
                Row("Sensor5") = "---,--"
            Else
                Row("Sensor5") = (.Sensor_Temp(5) / 10).ToString("F2")
            End If
            If .Sensor_Temp(6) = 20000 Then
                Row("Sensor6") = "---,--"
            Else
                Row("Sensor6") = (.Sensor_Temp(6) / 10).ToString("F2")
            End If
            Row("Fan1Rpm") = .Fan_RPM(1)
            Row("Fan2Rpm") = .Fan_RPM(2)
            Row("Fan3Rpm") = .Fan_RPM(3)
            Row("Fan4Rpm") = .Fan_RPM(4)
            ' The set power is divided by 2.55 and shown with two decimals, so 128 gives 50.20 and
            ' 255 gives 100.00.
            Row("Fan1Power") = (.Fan_SetPower(1) / 2.55).ToString("F2")
            Row("Fan2Power") = (.Fan_SetPower(2) / 2.55).ToString("F2")
            Row("Fan3Power") = (.Fan_SetPower(3) / 2.55).ToString("F2")
            Row("Fan4Power") = (.Fan_SetPower(4) / 2.55).ToString("F2")
            ' Backslash is integer division, so the fraction is dropped before formatting. 40
            ' gives 4000\80 = 50, shown as 50.00, while 41 gives 51.25 cut to 51, shown as 51.00.
            Row("Led1Power") = ((.LED_PWM(1) * 100) \ 80).ToString("F2")
            Row("Led2Power") = ((.LED_PWM(2) * 100) \ 80).ToString("F2")
            ' Flowsensor_l divided by 100 is the per-hour value, and that divided by 60 is the
            ' per-minute value, both with four decimals: 12345 gives 123.4500 and 2.0575.
            Row("Flow1Hour") = (.Flowsensor_l / 100).ToString("F4")
            Row("Flow1Minute") = ((.Flowsensor_l / 100) / 60).ToString("F4")
            ' The second flow pair is computed the same way from Fan_RPM(4), the same input that
            ' fills Fan4Rpm above.
            Row("Flow2Hour") = (.Fan_RPM(4) / 100).ToString("F4")
            Row("Flow2Minute") = ((.Fan_RPM(4) / 100) / 60).ToString("F4")
            Row("TubemeterLevel") = .tubemeter_level_avg.ToString("F2")
            Row("TubemeterWave") = .tubemeter_wavelevel.ToString("F2")
            Row("PowerSensor1") = .Powersensor_1_Sensor.ToString("F2")
            Row("PowerSensor2") = .Powersensor_2_Sensor.ToString("F2")
            ' Voltage is divided by 10 with one decimal and current is written as it is. Power
            ' multiplies the volts by current/1000, so 120 and 500 give 12.0 * 0.5 = 6.0.
            Row("Aquastream1Voltage") = (.aquastream_1_Voltage / 10).ToString("F1")
            Row("Aquastream1Current") = .aquastream_1_Current.ToString("F0")
            Row("Aquastream1Power") = ((.aquastream_1_Voltage / 10) * (.aquastream_1_Current / 1000)).ToString("F1")
            Row("Aquastream1Frequence") = FrequenceAS1.ToString
            Row("Aquastream2Voltage") = (.aquastream_2_Voltage / 10).ToString("F1")
            Row("Aquastream2Current") = .aquastream_2_Current.ToString("F0")
            Row("Aquastream2Power") = ((.aquastream_2_Voltage / 10) * (.aquastream_2_Current / 1000)).ToString("F1")
            Row("Aquastream2Frequence") = FrequenceAS2.ToString
        End With

        Try
            LogTable.Rows.Add(Row)

            ' An empty FileName skips the file completely. A Nothing FileName throws
            ' NullReferenceException here, and the catch-all below swallows it.
            If FileName.Length > 0 Then

                ' With append set to False the writer creates the file or empties an existing one,
                ' so each successful call leaves a file holding only this single row.
                Dim sw As StreamWriter = New StreamWriter(FileName, False)

                If Not System.IO.File.Exists(FileName) Then

                    Dim writer As StreamWriter = Nothing
                    writer = New StreamWriter(FileName, False)
                    writer.Write("...")
                    writer.Close()
                End If

                ' The XML goes through the open writer: a DataSet root named aquaero4LogData with
                ' one row element of the same table name.
                [Set].WriteXml(sw)
                sw.Close()
            End If

        Catch ex As Exception


        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Schreiben der Logdaten des aquaero Rev.4                                         ***
    '****************************************************************************************************
    Public Function Aquaero4AddLogdata(ByVal DeviceID As Integer, _
                                           ByVal LogDataList As ArrayList) As Boolean
        ' Appends one row to tblaquaero_Rev4_Logdata for each aquaero_Rev4 element of LogDataList,
        ' all sent in a single Update. Raw device values are stored unscaled;
        ' Aquaero4GetLogdataBySerial scales them to display units when it reads them back. An
        ' empty list sends nothing and returns True.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As DataTable = New DataTable
        Dim dbCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow
        Dim DataSet As System.Data.DataSet

        ' True is the starting result. Only a translation error or a failed Update changes it.
        Aquaero4AddLogdata = True
        ' Datenbankverbindung aufbauen ...
        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_Logdata]"
        dbCommand.Connection = myConnection

        dbAdapter = New OleDb.OleDbDataAdapter(dbCommand)
        ' Schema only: no existing log rows are loaded, so Update sends nothing but the rows added
        ' in the loop.
        dbAdapter.FillSchema(dbTable, SchemaType.Source)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)

        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        ' Aquaero Daten eintragen ...
        For Each aquaero As aquaero_Rev4 In LogDataList

            ' Daten überprüfen ...
            If aquaero.TranslationError = True Then Return False

            ' Each list element is cast to aquaero_Rev4, so any other object in the list throws
            ' InvalidCastException. A TranslationError on any element returns False before Update,
            ' so rows already built from earlier elements are discarded too and nothing is stored.
            Row = dbTable.NewRow
            ' Time is taken when each row is built, not when the data was measured, so all rows of
            ' one call get nearly the same timestamp.
            Row("Time") = Date.Now
            Row("Device ID") = DeviceID
            Row("Fan 1 RPM") = aquaero.Fan_RPM(1)
            Row("Fan 2 RPM") = aquaero.Fan_RPM(2)
            Row("Fan 3 RPM") = aquaero.Fan_RPM(3)
            Row("Fan 4 RPM") = aquaero.Fan_RPM(4)
            Row("Fan 1 Power") = aquaero.Fan_SetPower(1)
            Row("Fan 2 Power") = aquaero.Fan_SetPower(2)
            Row("Fan 3 Power") = aquaero.Fan_SetPower(3)
            Row("Fan 4 Power") = aquaero.Fan_SetPower(4)
            Row("Temp 1") = aquaero.Sensor_Temp(1)
            Row("Temp 2") = aquaero.Sensor_Temp(2)
            Row("Temp 3") = aquaero.Sensor_Temp(3)
            Row("Temp 4") = aquaero.Sensor_Temp(4)
            Row("Temp 5") = aquaero.Sensor_Temp(5)
            Row("Temp 6") = aquaero.Sensor_Temp(6)
            Row("LED 1 PWM") = aquaero.LED_PWM(1)
            Row("LED 2 PWM") = aquaero.LED_PWM(2)
            Row("aquastream 1 Voltage") = aquaero.aquastream_1_Voltage
            Row("aquastream 1 Current") = aquaero.aquastream_1_Current
            ' The Frequency columns receive aquastream_Command values, not the rescaled numbers
            ' that Aquaero4WriteXmlDateset writes.
            Row("aquastream 1 Frequency") = aquaero.aquastream_Command(1)
            Row("aquastream 2 Voltage") = aquaero.aquastream_2_Voltage
            Row("aquastream 2 Current") = aquaero.aquastream_2_Current
            Row("aquastream 2 Frequency") = aquaero.aquastream_Command(2)
            Row("flowsensor") = aquaero.Flowsensor_l
            Row("tubemeter level") = aquaero.tubemeter_level_avg
            Row("tubemeter wave level") = aquaero.tubemeter_wavelevel
            Row("Powersensor 1") = aquaero.Powersensor_1_Sensor
            Row("Powersensor 2") = aquaero.Powersensor_2_Sensor
            Row("Relais Status") = aquaero.Relay_Status
            Row("Alarm Status") = aquaero.Alarm_Status
            dbTable.Rows.Add(Row)

        Next aquaero

        Try
            ' One Update inserts all new rows in turn. If it fails with an OleDbException, rows
            ' sent before the failing one stay stored and the result becomes False.
            dbAdapter.Update(dbTable)

            DataSet = New System.Data.DataSet()
            DataSet.Tables.Add(dbTable)

        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Log-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Aquaero4AddLogdata = False
        End Try

        Exit Function


    End Function
    '****************************************************************************************************
    '**** Methode zum Konvertieren der Aquaero Rev.4 Logdaten in Datenbank-Daten                       ***
    '****************************************************************************************************
    Public Function Aquaero4ConvertDataToLogData(ByVal DeviceId As Integer, ByVal aquaeroData As myTranslationClasses.aquaero_Rev4) As myAquaero4LogData
        ' Converts one live aquaero_Rev4 reading into a myAquaero4LogData in display units,
        ' without touching the database. It uses the same divisions that
        ' Aquaero4GetLogdataBySerial applies to stored rows, so live and logged values can be
        ' handled alike.
        Dim LogData As New myAquaero4LogData
        Dim i As Integer
        ' NewData is called before anything else; the indexed assignments below rely on the
        ' structure's arrays being usable right after it.
        LogData.NewData()
        With LogData
            .Zeit = Date.Now
            .DeviceId = DeviceId
            .FanRpm(1) = aquaeroData.Fan_RPM(1)
            .FanRpm(2) = aquaeroData.Fan_RPM(2)
            .FanRpm(3) = aquaeroData.Fan_RPM(3)
            .FanRpm(4) = aquaeroData.Fan_RPM(4)
            .FanPower(1) = aquaeroData.Fan_SetPower(1) / 2.55
            .FanPower(2) = aquaeroData.Fan_SetPower(2) / 2.55
            .FanPower(3) = aquaeroData.Fan_SetPower(3) / 2.55
            .FanPower(4) = aquaeroData.Fan_SetPower(4) / 2.55
            ' Temperatures are divided by 10, so 235 becomes 23.5.
            .SensorTemperature(1) = aquaeroData.Sensor_Temp(1) / 10
            .SensorTemperature(2) = aquaeroData.Sensor_Temp(2) / 10
            .SensorTemperature(3) = aquaeroData.Sensor_Temp(3) / 10
            .SensorTemperature(4) = aquaeroData.Sensor_Temp(4) / 10
            .SensorTemperature(5) = aquaeroData.Sensor_Temp(5) / 10
            .SensorTemperature(6) = aquaeroData.Sensor_Temp(6) / 10
            ' Any temperature above 100 after scaling is reset to 0. Raw 20000 gives 2000 and then
            ' 0, while raw 1000 gives exactly 100 and is kept.
            For i = 1 To 6
                If .SensorTemperature(i) > 100 Then .SensorTemperature(i) = 0
            Next
            ' Current is divided by 10 here, whereas the XML export divides it by 1000 inside its
            ' power product, so the two results are not interchangeable.
            .AquastreamData(1).Current = aquaeroData.aquastream_1_Current / 10
            .AquastreamData(1).Voltage = aquaeroData.aquastream_1_Voltage / 10
            .AquastreamData(1).frequence = aquaeroData.aquastream_Command(1)
            .AquastreamData(2).Current = aquaeroData.aquastream_2_Current / 10
            .AquastreamData(2).Voltage = aquaeroData.aquastream_2_Voltage / 10
            .AquastreamData(2).frequence = aquaeroData.aquastream_Command(2)
            .Flow(1) = aquaeroData.Flowsensor_l / 100
            .Flow(2) = aquaeroData.Fan_RPM(4) / 100
            .TubmeterLevel = aquaeroData.tubemeter_level_avg
            .TubemeterWave = aquaeroData.tubemeter_wavelevel
            ' The power values come from Powersensor_Power, while Aquaero4AddLogdata stores
            ' Powersensor_1_Sensor and Powersensor_2_Sensor.
            .Powersensor(1) = aquaeroData.Powersensor_Power(1)
            .Powersensor(2) = aquaeroData.Powersensor_Power(2)
            .RelaisStatus = aquaeroData.Relay_Status
            .AlarmStatus = aquaeroData.Alarm_Status
        End With
        Return LogData
    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der aquaero Rev.4 Logdaten über sich bestimmten Zeitraum               ***
    '****************************************************************************************************
    Public Function Aquaero4GetLogdataBySerial(ByVal DeviceID As Integer, ByVal StartTime As Date, ByVal EndTime As Date, ByRef LogData() As myAquaero4LogData) As Boolean
        ' Reads one device's stored Rev4 log rows between StartTime and EndTime inclusive, oldest
        ' first. It converts each row into a myAquaero4LogData in display units. It returns False
        ' with LogData unchanged when no row matches.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim i As Integer
        Dim j As Integer
        Command.CommandText = "SELECT * FROM [tblaquaero_Rev4_Logdata] WHERE " & _
                              "[Device ID]=" & DeviceID & _
                              " AND [Time]>=" & StartTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " AND [Time]<=" & EndTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " ORDER BY [Time]"
        ' Same Jet date literal form as in the XML export, so both readers select exactly the same
        ' rows for the same range.
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Try

            If Data.Rows.Count = 0 Then Return False
            ReDim LogData(Data.Rows.Count - 1)

            For j = 0 To Data.Rows.Count - 1
                ' Each element is created and initialised with NewData before its arrays are
                ' filled.
                LogData(j) = New myAquaero4LogData
                LogData(j).NewData()

                Row = Data.Rows(j)
                With LogData(j)
                    .Zeit = Row("Time")
                    .DeviceId = Row("Device ID")
                    .FanRpm(1) = Row("Fan 1 RPM")
                    .FanRpm(2) = Row("Fan 2 RPM")
                    .FanRpm(3) = Row("Fan 3 RPM")
                    .FanRpm(4) = Row("Fan 4 RPM")
                    ' CInt of a Null column throws InvalidCastException, which is not caught. A
                    ' stored power of 255 becomes 100 after the division.
                    .FanPower(1) = CInt(Row("Fan 1 Power")) / 2.55
                    .FanPower(2) = CInt(Row("Fan 2 Power")) / 2.55
                    .FanPower(3) = CInt(Row("Fan 3 Power")) / 2.55
                    .FanPower(4) = CInt(Row("Fan 4 Power")) / 2.55
                    .SensorTemperature(1) = CInt(Row("Temp 1")) / 10
                    .SensorTemperature(2) = CInt(Row("Temp 2")) / 10
                    .SensorTemperature(3) = CInt(Row("Temp 3")) / 10
                    .SensorTemperature(4) = CInt(Row("Temp 4")) / 10
                    .SensorTemperature(5) = CInt(Row("Temp 5")) / 10
                    .SensorTemperature(6) = CInt(Row("Temp 6")) / 10
                    ' Same cut-off as for live data: any value above 100 after the division by 10
                    ' becomes 0.
                    For i = 1 To 6
                        If .SensorTemperature(i) > 100 Then .SensorTemperature(i) = 0
                    Next
                    .AquastreamData(1).Current = CInt(Row("aquastream 1 Current")) / 10
                    .AquastreamData(1).Voltage = CInt(Row("aquastream 1 Voltage")) / 10
                    .AquastreamData(1).frequence = Row("aquastream 1 Frequency")
                    .AquastreamData(2).Current = CInt(Row("aquastream 2 Current")) / 10
                    .AquastreamData(2).Voltage = CInt(Row("aquastream 2 Voltage")) / 10
                    .AquastreamData(2).frequence = Row("aquastream 2 Frequency")
                    .Flow(1) = CInt(Row("flowsensor")) / 100
                    ' Flow 2 is derived from the stored Fan 4 RPM column, matching
                    ' Aquaero4ConvertDataToLogData.
                    .Flow(2) = CInt(Row("Fan 4 RPM")) / 100
                    .TubmeterLevel = Row("tubemeter level")
                    .TubemeterWave = Row("tubemeter wave level")
                    .Powersensor(1) = Row("Powersensor 1")
                    .Powersensor(2) = Row("Powersensor 2")
                    .RelaisStatus = Row("Relais Status")
                    .AlarmStatus = Row("Alarm Status")
                End With

            Next j

            Return True

        Catch ex As OleDb.OleDbException

            MsgBox("Datenbank Fehler beim auslesen von Logdaten, aquaero 4. (BySerial)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Löschen der aquaero Rev.4 Logdaten zu Bestimmten Gerät                           ***
    '****************************************************************************************************
    Public Function Aquaero4DeleteLogdata(ByVal Devicedata As myDeviceDataStruct, ByVal OldTime As Integer) As Boolean
        ' Deletes one device's Rev4 log rows whose Time is at or before now minus OldTime days. It
        ' returns False when nothing qualifies, and True after the rows are removed.
        Dim Time As Date = Date.Now
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand
        Dim aquaero4Adapter As OleDb.OleDbDataAdapter
        Dim aquaero4Builder As OleDb.OleDbCommandBuilder
        Dim i As Integer

        ' OldTime 30 keeps only the last 30 days. 0 deletes every row up to the current moment,
        ' and a negative value moves the cut-off into the future, so all rows of the device go.
        Time = Time.AddDays(-OldTime)
        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_Logdata] WHERE " & _
                                "[Device ID]=" & Devicedata.DeviceID & _
                                " AND [Time] <= " & Time.ToString("#MM'/'dd'/'yyyy HH:mm:ss#")
        dbCommand.Connection = myConnection

        aquaero4Adapter = New OleDb.OleDbDataAdapter
        aquaero4Adapter.SelectCommand = dbCommand
        ' All matching rows are loaded into memory first; Update then sends one DELETE per row.
        aquaero4Adapter.Fill(dbTable)
        aquaero4Builder = New OleDb.OleDbCommandBuilder(aquaero4Adapter)
        aquaero4Builder.QuotePrefix = "["
        aquaero4Builder.QuoteSuffix = "]"

        If dbTable.Rows.Count = 0 Then Return False
        Try

            For i = 0 To dbTable.Rows.Count - 1
                dbTable.Rows(i).Delete()
            Next i
            aquaero4Adapter.Update(dbTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen von aquaero Rev. 4 Datensätzen!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der aquaero Rev.4 FwText Replacements                                   ***
    '****************************************************************************************************
    Public Function Aquaero4GetFirmwareReplaceString(ByRef FirmwareString() As String, ByRef NewText() As String, ByRef TextLenght() As Integer, ByVal Language As String) As Boolean
        ' Fills three parallel arrays from tblaquaero_Rev4_firmware_Language, one entry per row:
        ' the firmware text, its replacement from the column named by Language, and the stored
        ' text length. Index i refers to the same row in all three arrays. It returns False with
        ' the arrays unchanged when the table is empty.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim Row As DataRow
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_firmware_Language]"
        dbCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = dbCommand
        myAdapter.Fill(dbTable)

        Try

            If dbTable.Rows.Count = 0 Then Return False
            ReDim FirmwareString(dbTable.Rows.Count - 1)
            ReDim NewText(dbTable.Rows.Count - 1)
            ReDim TextLenght(dbTable.Rows.Count - 1)

            For i As Integer = 0 To dbTable.Rows.Count - 1
                Row = dbTable.Rows(i)
                ' These columns are assigned directly, so a Null throws InvalidCastException,
                ' which is not caught. An unknown Language column name throws ArgumentException.
                FirmwareString(i) = Row("Original Firmware Text")
                NewText(i) = Row(Language)
                TextLenght(i) = Row("Länge des Textes in Zeichen")
                ' ohne Leerzeichen am Ende, sonst funktioniert die Suche nicht. ...
                FirmwareString(i) = FirmwareString(i).Remove(FirmwareString(i).Length - 1, 1)
                ' Exactly one last character is cut from each text, whatever it is, so "Hallo "
                ' becomes "Hallo". An empty text makes Remove get -1 and throw
                ' ArgumentOutOfRangeException.
                NewText(i) = NewText(i).Remove(NewText(i).Length - 1, 1)
            Next

            Return True

        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Logdaten, aquaero 4. (BySerial)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
#End Region

#Region " Methoden: tbl_aquaero Rev.4 Soft-/Hardware-Profil - Tabelle "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_aquaero Rev.4 Soft-/Hardware-Profil - Tabelle:                               ***
    '***    Methoden zum auslesen und schreiben von Profil Daten                                       ***
    '***    der aquaero Hardware Rev.4                                                                 ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Updaten der aquaero Rev.4 Software Profil-Datenbanktabelle                      ***
    '****************************************************************************************************
    Public Function AquaeroUpdateProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilData As myAquaeroSoftwareData) As Boolean
        ' Stores the software profile XML for a device. It updates the device's
        ' tblaquaero_Rev4_SoftwareProfil row, or inserts one through AquaeroAddProfil when the
        ' device has none yet, so callers need no separate add step.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_SoftwareProfil]" & _
                                " WHERE [Device Id]=" & DeviceId
        dbCommand.Connection = myConnection
        dbAdapter = New OleDb.OleDbDataAdapter()
        dbAdapter.SelectCommand = dbCommand
        dbAdapter.Fill(dbTable)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)
        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        ' The UPDATE is generated and printed before the Try, so a table without key information
        ' throws here even when the insert path would be taken.
        Console.WriteLine(dbBuilder.GetUpdateCommand().CommandText)

        Try
            ' The insert's result becomes this method's result, so False can mean a failed insert
            ' as well as a failed update.
            If dbTable.Rows.Count = 0 Then Return AquaeroAddProfil(DeviceId, ProfilData)

            With dbTable.Rows(0)
                ' Device Id is written back with the same value it was selected by; only
                ' SettingsXml actually changes.
                .Item("Device Id") = DeviceId
                .Item("SettingsXml") = ProfilData.XmlSettings

                AquaeroUpdateProfil = True
                ' When several rows exist for the device, only the first is changed.
                dbAdapter.Update(dbTable)
                Return True
            End With
        Catch ex As OleDb.OleDbException
            AquaeroUpdateProfil = False
            MsgBox("Datenbank Fehler beim Ändern eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der aquaero Rev.4 Software Profildaten                                ***
    '****************************************************************************************************
    Private Function AquaeroAddProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilData As myAquaeroSoftwareData) As Boolean
        ' Inserts a new profile row. It does not check for an existing row itself;
        ' AquaeroUpdateProfil calls it only after finding none.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_SoftwareProfil]"
        dbCommand.Connection = myConnection

        dbAdapter = New OleDb.OleDbDataAdapter(dbCommand)
        dbAdapter.FillSchema(dbTable, SchemaType.Source)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)
        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        Dim dbRow As DataRow = dbTable.NewRow
        dbRow("Device Id") = DeviceId
        dbRow("SettingsXml") = ProfilData.XmlSettings

        AquaeroAddProfil = True

        Try
            dbTable.Rows.Add(dbRow)
            dbAdapter.Update(dbTable)
        Catch ex As OleDb.OleDbException
            AquaeroAddProfil = False
            MsgBox("Datenbank Fehler beim Anlegen eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der aquaero Rev.4 Software Profil-Daten                                 ***
    '****************************************************************************************************
    Public Function AquaeroGetProfil(ByVal DeviceId As Integer, _
                                 ByRef ProfilData As myAquaeroSoftwareData) As Boolean
        ' Copies the device's stored SettingsXml into ProfilData, reading Null as an empty string.
        ' It returns False and leaves ProfilData unchanged when the device has no profile row.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_SoftwareProfil]" & _
                                " WHERE [Device Id]=" & DeviceId
        dbCommand.Connection = myConnection
        dbAdapter = New OleDb.OleDbDataAdapter()
        dbAdapter.SelectCommand = dbCommand
        dbAdapter.Fill(dbTable)

        Try
            If dbTable.Rows.Count = 0 Then Return False

            With dbTable.Rows(0)
                ProfilData.XmlSettings = GetDBStr(dbTable.Rows(0), "SettingsXml")

                Return True
            End With
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräteinformationen (ByKey)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
#End Region

#Region " Methoden: tbl_aquaero Rev.4  Hardware-Profil-Daten - Tabelle "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_aquaer Rev.4 Hardware-Profil-Daten - Tabelle :                               ***
    '***    Methoden zum auslesen und schreiben von Profil Daten                                       ***
    '***    der aquaero Hardware Rev.4                                                                 ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Laden der Hardwareprofile der aquaero Rev.4                                     ***
    '****************************************************************************************************
    Public Function AquaeroGetHardwareProfile(ByVal DeviceId As Integer, ByRef Data As ArrayList) As Boolean
        ' Replaces the contents of Data with one myAquaeroProfilListData per stored hardware
        ' profile of the device, built from its name, id and profile data. With no rows, Data is
        ' left empty and Exit Function returns the default False.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim Row As DataRow
        Dim dbCommand As New OleDb.OleDbCommand
        Dim ProfilData As String
        Dim ProfilId As Integer
        Dim ProfilName As String

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_HardwareProfil]" & _
                                "WHERE [Device Id]=" & DeviceId.ToString

        dbCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = dbCommand
        myAdapter.Fill(dbTable)

        ' The list is cleared before the Try. When the query finds nothing the caller's previous
        ' list is gone, and a failure in the middle of the loop leaves a partly filled list. Data
        ' must not be Nothing.
        Data.Clear()
        Try

            If dbTable.Rows.Count = 0 Then Exit Function


            For i As Integer = 0 To dbTable.Rows.Count - 1
                Row = dbTable.Rows(i)
                ' Profil Id is read directly and must not be Null; name and data go through
                ' GetDBStr.
                ProfilId = Row("Profil Id")
                ProfilName = GetDBStr(Row, "Profil Name")
                ProfilData = GetDBStr(Row, "Profil Data")
                Data.Add(New myAquaeroProfilListData(ProfilName, ProfilId, ProfilData))
            Next

            Return True
        Catch ex As OleDb.OleDbException
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Anlegen einer aquaero Rev.4 Hardware-Profil-Datenbanktabelle                     ***
    '****************************************************************************************************
    Public Function AquaeroAddHardwareProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilName As String, _
                                   ByVal ProfilData As String) As Boolean

        ' Adds a new named hardware profile for a device, stamped with the current time. No check
        ' for an existing name is made, so saving the same name twice stores two rows.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim Row As DataRow
        Dim dbCommand As New OleDb.OleDbCommand
        Dim Builder As OleDb.OleDbCommandBuilder

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_HardwareProfil]" & _
                                "WHERE [Device Id]=" & DeviceId.ToString
        dbCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(dbCommand)
        ' The WHERE clause has no effect here, since FillSchema loads no rows; the builder still
        ' derives the INSERT for the table from this SELECT.
        myAdapter.FillSchema(dbTable, SchemaType.Source)
        Builder = New OleDb.OleDbCommandBuilder(myAdapter)
        Builder.QuotePrefix = "["
        Builder.QuoteSuffix = "]"

        Row = dbTable.NewRow
        Row("Device Id") = DeviceId
        Row("Profil Name") = ProfilName
        Row("Profil Data") = ProfilData
        Row("Time") = Date.Now

        AquaeroAddHardwareProfil = True

        Try
            dbTable.Rows.Add(Row)
            myAdapter.Update(dbTable)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            AquaeroAddHardwareProfil = False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Löschen eines aquaero Rev.4 Hardware-Profils                                     ***
    '****************************************************************************************************
    Public Function AquaeroDeleteHardwareProfile(ByVal ProfilId As Integer) As Boolean
        ' Deletes every hardware profile row with the given Profil Id. It returns True even when
        ' none matched, because an empty table makes both the loop and Update do nothing.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand
        Dim Builder As OleDb.OleDbCommandBuilder
        Dim i As Integer

        dbCommand.CommandText = "SELECT * FROM [tblaquaero_Rev4_HardwareProfil]" & _
                                "WHERE [Profil Id]=" & ProfilId.ToString
        dbCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = dbCommand
        myAdapter.Fill(dbTable)

        Builder = New OleDb.OleDbCommandBuilder(myAdapter)
        Builder.QuotePrefix = "["
        Builder.QuoteSuffix = "]"

        Try
            For i = 0 To dbTable.Rows.Count - 1
                dbTable.Rows(i).Delete()
            Next
            myAdapter.Update(dbTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen von Multiswitch Makros", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
#End Region

#Region " Methoden tbl_aquaero Rev.4 Sprachdatei-Tabelle "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden tbl_aquaero Rev.4 Sprachdatei-Tabelle:                                            ***
    '***    Methoden zum auslesen und schreiben von Sprachtext der aquaero Hardware Rev.4              ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Sprachausgabe der aquaero Rev. 4                                    ***
    '****************************************************************************************************
    Public Function AquaeroGetLanguageString(ByVal ObjectName As String, ByVal Language As String) As String
        ' Same lookup rules as NorvozaGetLanguageString, against tblaquaero_Rev4_SoftwareLanguage:
        ' a missing key or Null cell gives an empty string, and an unknown language column throws.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Command.CommandText = "SELECT * FROM [tblaquaero_Rev4_SoftwareLanguage]" & _
                              "WHERE [Objektname]=?"
        Command.Parameters.AddWithValue("@Objektname", ObjectName.ToString)
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return ""
            Row = Data.Rows(0)
            Return GetDBStr(Row, Language)

        Catch ex As OleDb.OleDbException
            Return ""
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der laguagte auf der aquaero RevB. 4                                    ***
    '****************************************************************************************************
    Public Function AquaeroAddLanguageString(ByVal KeyName As String, ByVal Text As String) As Boolean
        ' Same insert rules as NorvozaAddLanguageString: an empty key gives False and only the
        ' Deutsch column is filled.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        AquaeroAddLanguageString = True
        If KeyName.Length = 0 Then Return False

        Command.CommandText = "SELECT * FROM [tblaquaero_Rev4_SoftwareLanguage]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(Command)
        myAdapter.FillSchema(Data, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = Data.NewRow
        Row("Objektname") = KeyName
        Row("Deutsch") = Text

        Try
            Data.Rows.Add(Row)
            myAdapter.Update(Data)
        Catch ex As OleDb.OleDbException

            ' Unlike the other language inserts, a failed insert here only sets the result to
            ' False and shows no message.
            AquaeroAddLanguageString = False
        End Try

    End Function
#End Region

#Region " Methoden: tbl_tubemeter Rev.1 "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_tubemeter Rev.1:                                                             ***
    '***    Methoden zum auslesen und schreiben von Logdaten der tubemeter Rev.1                       ***
    '***                                                                                               ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    Private TubemeterSchema As OleDb.OleDbDataAdapter
    '****************************************************************************************************
    '**** Methode zum Auslesen der tubemeter Logdaten von einer bestimmten seriennummer               ***
    '****************************************************************************************************
    Public Function TubemeterGetLogdataBySerialXml(ByVal DeviceID As Integer, _
                                   ByVal StartTime As Date, _
                                   ByVal EndTime As Date, _
                                   ByVal FileName As String) As Integer
        ' Same export as Aquaero4GetLogdataBySerialXml, for tbltubemeter_Rev1_Logdata. The time
        ' range is inclusive and ordered by Time, the result is the row count, and 0 stands for no
        ' rows as well as for any failure inside the Try.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand

        Command.CommandText = "SELECT * FROM [tbltubemeter_Rev1_Logdata] WHERE " & _
                              "[Device ID]=" & DeviceID & _
                              " AND [Time]>=" & StartTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " AND [Time]<=" & EndTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " ORDER BY [Time]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Try

            If Data.Rows.Count = 0 Then Return 0

            Dim [Set] As System.Data.DataSet = New System.Data.DataSet()
            [Set].Tables.Add(Data)
            [Set].WriteXml(FileName)

            Return Data.Rows.Count

        Catch ex As Exception

            Return 0
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Schreiben der tubemeter Rev.1 Logdaten in eine XML-Datei                         ***
    '****************************************************************************************************
    Public Function TubemeterWriteXmlDataset(ByVal DeviceId As Integer, _
                                             ByVal tubemeterData As myTranslationClasses.tubemeter_Rev1, _
                                             ByVal FileName As String) As Boolean
        ' Writes the current tubemeter reading as a one-row XML file under a DataSet root named
        ' tubemeter. All columns are text, and date and time come from the clock at write time in
        ' the culture's formats.
        Dim [Set] As System.Data.DataSet = New System.Data.DataSet("tubemeter")
        Dim LogTable As DataTable = New DataTable("tubemeterLogData")
        Dim Row As DataRow

        [Set].Tables.Add(LogTable)
        LogTable.Columns.Add("Date", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Time", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Level", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Average Level", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Level in mm", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Wave level", System.Type.GetType("System.String"))
        LogTable.Columns.Add("Rawdata", System.Type.GetType("System.String"))
        Row = LogTable.NewRow

        With tubemeterData
            Row("Date") = Date.Now.Date.ToShortDateString
            Row("Time") = Date.Now.ToLongTimeString
            Row("Level") = .Level
            Row("Average Level") = .LevelAvg.ToString
            Row("Level in mm") = .LevelMM.ToString
            Row("Wave level") = .LevelWave.ToString
            Row("Rawdata") = .RawLevel.ToString
        End With
        Try
            LogTable.Rows.Add(Row)

            ' Same file handling as Aquaero4WriteXmlDateset. An empty name writes nothing;
            ' otherwise the file is created or emptied and holds only this row, and every
            ' exception is swallowed.
            If FileName.Length > 0 Then

                Dim sw As StreamWriter = New StreamWriter(FileName, False)

                If Not System.IO.File.Exists(FileName) Then

                    Dim writer As StreamWriter = Nothing
                    writer = New StreamWriter(FileName, False)
                    writer.Write("...")
                    writer.Close()
                End If


                [Set].WriteXml(sw)
                sw.Close()
            End If

        Catch ex As Exception


        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der tubemeter Rev.1 Logdaten in die Datenbank.                         ***
    '****************************************************************************************************
    Public Function TubemeterAddLogdata(ByVal DeviceId As Integer, _
                                        ByVal tubemeterData As myTranslationClasses.tubemeter_Rev1) As Boolean
        ' Inserts one tbltubemeter_Rev1_Logdata row with the current time and the reading's values
        ' as they are. It returns True on success and False after an OleDbException, which also
        ' shows a message.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As DataTable = New DataTable
        Dim dbCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        dbCommand.CommandText = "SELECT * FROM [tbltubemeter_Rev1_Logdata]"
        dbCommand.Connection = myConnection

        dbAdapter = New OleDb.OleDbDataAdapter(dbCommand)
        dbAdapter.FillSchema(dbTable, SchemaType.Source)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)

        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        ' Zeiger erstellen ...
        With tubemeterData


            ' The timestamp is taken when the row is built, not when the reading was taken.
            Row = dbTable.NewRow
            Row("Time") = Date.Now
            Row("Device ID") = DeviceId
            Row("Level") = .Level
            Row("Average Level") = .LevelAvg
            Row("Level in mm") = .LevelMM
            Row("Wave level") = .LevelWave
            Row("Rawdata") = .RawLevel
            TubemeterAddLogdata = True
            Try
                dbTable.Rows.Add(Row)
                dbAdapter.Update(dbTable)
            Catch ex As OleDb.OleDbException
                MsgBox("Datenbank Fehler beim Anlegen eines tubemeter Rev.1-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
                TubemeterAddLogdata = False
            End Try
        End With


        Exit Function

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der tubemeter Logdaten von einer bestimmten seriennummer               ***
    '****************************************************************************************************
    Public Function TubemeterGetLogdataBySerial(ByVal DeviceID As Integer, _
                                   ByVal StartTime As Date, _
                                   ByVal EndTime As Date, _
                                   ByRef LogData() As myTubemeterRev1LogData) As Boolean
        ' Reads one device's tubemeter rows between StartTime and EndTime inclusive, oldest first,
        ' into new myTubemeterRev1LogData objects without any scaling. It returns False with
        ' LogData unchanged when none match.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim i As Integer

        Command.CommandText = "SELECT * FROM [tbltubemeter_Rev1_Logdata] WHERE " & _
                              "[Device ID]=" & DeviceID & _
                              " AND [Time]>=" & StartTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " AND [Time]<=" & EndTime.ToString("#MM'/'dd'/'yyyy HH:mm:ss#") & _
                              " ORDER BY [Time]"
        Command.Connection = myConnection


        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Try

            If Data.Rows.Count = 0 Then Return False
            ReDim LogData(Data.Rows.Count - 1)

            For i = 0 To Data.Rows.Count - 1
                LogData(i) = New myTubemeterRev1LogData

                Row = Data.Rows(i)
                With LogData(i)
                    .Zeit = Row("Time")
                    .DeviceId = Row("Device ID")
                    ' Every column is assigned directly, so a Null in any of them throws
                    ' InvalidCastException, which is not caught.
                    .Level = Row("Level")
                    .LevelAvg = Row("Average Level")
                    .LevelMm = Row("Level in mm")
                    .LevelWave = Row("Wave level")
                    .RawLevel = Row("Rawdata")
                End With
            Next i

            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Logdaten, tubemeter.(BySerial)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Löschen der tubemeter Rev.1 Logdaten                                             ***
    '****************************************************************************************************
    Public Function TubemeterDeleteLogdata(ByVal Devicedata As myDeviceDataStruct, ByVal OldTime As Integer) As Boolean
        ' Same age-based deletion as Aquaero4DeleteLogdata, on the tubemeter log table: it removes
        ' the device's rows with Time at or before now minus OldTime days.
        Dim Time As Date = Date.Now
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand
        Dim tubemeterAdapter As OleDb.OleDbDataAdapter
        Dim tubemeterBuilder As OleDb.OleDbCommandBuilder
        Dim i As Integer

        ' With OldTime 7 the cut-off is exactly seven days before the current moment, down to the
        ' second.
        Time = Time.AddDays(-OldTime)
        dbCommand.CommandText = "SELECT * FROM [tbltubemeter_Rev1_Logdata] WHERE " & _
                                "[Device ID]=" & Devicedata.DeviceID & _
                                " AND [Time] <= " & Time.ToString("#MM'/'dd'/'yyyy HH:mm:ss#")
        dbCommand.Connection = myConnection

        tubemeterAdapter = New OleDb.OleDbDataAdapter
        tubemeterAdapter.SelectCommand = dbCommand
        tubemeterAdapter.Fill(dbTable)

        tubemeterBuilder = New OleDb.OleDbCommandBuilder(tubemeterAdapter)
        tubemeterBuilder.QuotePrefix = "["
        tubemeterBuilder.QuoteSuffix = "]"

        If dbTable.Rows.Count = 0 Then Return False

        Try

            For i = 0 To dbTable.Rows.Count - 1
                dbTable.Rows(i).Delete()
            Next i
            tubemeterAdapter.Update(dbTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen von tubemeter Rev. 1 Datensätzen!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
#End Region

#Region " Methoden: tbl_tubemeter Soft-/Hardware-Profil - Tabelle "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_tubemeter Rev.1 Soft-/Hardware-Profil - Tabelle:                             ***
    '***    Methoden zum auslesen und schreiben von Profil Daten                                       ***
    '***    der tubemeter Rev.1                                                                        ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Updaten der tubemeter Rev.1 Software Profil-Datenbanktabelle                    ***
    '****************************************************************************************************
    Public Function TubemeterUpdateProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilData As myTubemeterSoftwareData) As Boolean
        ' Update-or-insert for the tubemeter software profile. It updates the device's row, or,
        ' when none exists, inserts one through TubemeterAddProfil and returns that result.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tbltubemeter_Rev1_SoftwareProfil]" & _
                                " WHERE [Device ID]=" & DeviceId

        ' The SQL names the column Device ID, while the row is written as Device Id below. Jet and
        ' the DataRow indexer both match column names without regard to case, so both refer to the
        ' same column.
        dbCommand.Connection = myConnection
        dbAdapter = New OleDb.OleDbDataAdapter()
        dbAdapter.SelectCommand = dbCommand
        dbAdapter.Fill(dbTable)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)
        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        Console.WriteLine(dbBuilder.GetUpdateCommand().CommandText)

        Try
            If dbTable.Rows.Count = 0 Then Return TubemeterAddProfil(DeviceId, ProfilData)

            With dbTable.Rows(0)
                .Item("Device Id") = DeviceId
                .Item("SettingsXml") = ProfilData.XmlSettings
                TubemeterUpdateProfil = True
                dbAdapter.Update(dbTable)
                TubemeterUpdateProfil = True
            End With
        Catch ex As OleDb.OleDbException
            TubemeterUpdateProfil = False
            MsgBox("Datenbank Fehler beim Ändern eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            TubemeterUpdateProfil = False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der tubemeter Rev.1 Software Profildaten                               ***
    '****************************************************************************************************
    Private Function TubemeterAddProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilData As myTubemeterSoftwareData) As Boolean
        ' Inserts the tubemeter profile row; TubemeterUpdateProfil calls it only after finding no
        ' row for the device.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tbltubemeter_Rev1_SoftwareProfil]"
        dbCommand.Connection = myConnection

        dbAdapter = New OleDb.OleDbDataAdapter(dbCommand)
        dbAdapter.FillSchema(dbTable, SchemaType.Source)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)
        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"
        Dim dbRow As DataRow = dbTable.NewRow
        dbRow("Device Id") = DeviceId
        dbRow("SettingsXml") = ProfilData.XmlSettings

        TubemeterAddProfil = True
        Try
            dbTable.Rows.Add(dbRow)
            dbAdapter.Update(dbTable)
        Catch ex As OleDb.OleDbException
            TubemeterAddProfil = False
            MsgBox("Datenbank Fehler beim Anlegen eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der tubemeter Rev.1 Software Profil-Daten                               ***
    '****************************************************************************************************
    Public Function TubemeterGetProfil(ByVal DeviceId As Integer, _
                                 ByRef ProfilData As myTubemeterSoftwareData) As Boolean
        ' Reads SettingsXml of the device's tubemeter profile, with Null read as empty text. It
        ' returns False and leaves ProfilData unchanged when there is no row.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tbltubemeter_Rev1_SoftwareProfil]" & _
                                " WHERE [Device ID]=" & DeviceId
        dbCommand.Connection = myConnection
        dbAdapter = New OleDb.OleDbDataAdapter()
        dbAdapter.SelectCommand = dbCommand
        dbAdapter.Fill(dbTable)

        Try
            If dbTable.Rows.Count = 0 Then Return False

            With dbTable.Rows(0)
                ProfilData.XmlSettings = GetDBStr(dbTable.Rows(0), "SettingsXml")

                Return True
            End With
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräteinformationen (ByKey)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
#End Region

#Region " Methoden: tbl_tubemeter Rev.1 Sprachdatei "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_tubemeter Rev.1 Sprachdatei:                                                 ***
    '***    Methoden zum auslesen und schreiben von Sprachtext der tubemeter Hardware Rev.1            ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Sprachausgabe der tubemeter Rev. 1                                  ***
    '****************************************************************************************************
    Public Function TubemeterGetLanguageString(ByVal ObjectName As String, ByVal Language As String) As String
        ' Same lookup rules as NorvozaGetLanguageString, against the tubemeter text table.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Command.CommandText = "SELECT * FROM [tbltubemeter_Rev1_SoftwareLanguage]" & _
                              "WHERE [Objektname]=?"
        Command.Parameters.AddWithValue("@Objektname", ObjectName.ToString)
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return ""
            Row = Data.Rows(0)
            Return GetDBStr(Row, Language)

        Catch ex As OleDb.OleDbException
            Return ""
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der laguagte auf der tubemeter RevB. 1                                 ***
    '****************************************************************************************************
    Public Function TubemeterAddLanguageString(ByVal KeyName As String, ByVal Text As String) As Boolean
        ' Same insert rules as NorvozaAddLanguageString: an empty key gives False, and only
        ' the German text is stored.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        TubemeterAddLanguageString = True
        If KeyName.Length = 0 Then Return False

        Command.CommandText = "SELECT * FROM [tbltubemeter_Rev1_SoftwareLanguage]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(Command)
        myAdapter.FillSchema(Data, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = Data.NewRow
        Row("Objektname") = KeyName
        Row("Deutsch") = Text

        Try
            Data.Rows.Add(Row)
            myAdapter.Update(Data)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Sprachdatensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            TubemeterAddLanguageString = False
        End Try

    End Function
#End Region

#Region " Methoden: tbl_multiswitch Rev.1 "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_multiswitch Rev.1:                                                            ***
    '***    Methoden zum auslesen und schreiben von Makro Daten der Multiswitch Hardware Rev.1         ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Abfragen einer Multiswitch-PrimaryKey ID                                         ***
    '**** Falls keine vorhanden ist, kann eine neue angelegt werden                                    ***
    '****************************************************************************************************
    Public Function MultiswitchGetPrimaryMakroId(ByVal MakroName As String) As Integer
        ' Returns the Dataset ID for a macro name and creates the name row first when it does not
        ' exist. Creation goes through MultiswitchAddPrimaryMakroId, which inserts the row and
        ' then calls this method again to read the new ID. An unknown name is therefore stored
        ' once, on its first request. -1 signals an OleDbException during the lookup or the
        ' insert.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim data As DataTable = New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand

        Command.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroKeyNames]" & _
                              "WHERE [MakroName]=?"
        ' The name is bound as a parameter and compared with the stored text. A Nothing name
        ' throws NullReferenceException on ToString.
        Command.Parameters.AddWithValue("@MakroName", MakroName.ToString)
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(data)

        Try
            If data.Rows.Count = 0 Then
                ' The ID found by the insert-and-reread path is returned unchanged, including -1
                ' when the insert failed.
                MultiswitchGetPrimaryMakroId = MultiswitchAddPrimaryMakroId(MakroName)
                Return MultiswitchGetPrimaryMakroId
            End If

            Row = data.Rows(0)
            ' When several rows carry the same name, the first one returned is used, since the
            ' query has no ORDER BY.
            MultiswitchGetPrimaryMakroId = Row("Dataset ID")
            Return MultiswitchGetPrimaryMakroId

        Catch ex As OleDb.OleDbException
            Return -1
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Anlegen einer neuen Makro PrimaryKey ID.                                         ***
    '**** Wird nur kurz für die Erstellung eines neuen Makros benötigt                                ***
    '****************************************************************************************************
    Private Function MultiswitchAddPrimaryMakroId(ByVal MakroName As String) As Integer
        ' Inserts a new name row and returns its Dataset ID by looking the name up again, since
        ' the insert itself does not return the ID. It returns -1 when the insert fails.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        Command.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroKeyNames]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(Command)
        myAdapter.FillSchema(Data, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = Data.NewRow
        Row("MakroName") = MakroName


        Try
            Data.Rows.Add(Row)
            myAdapter.Update(Data)
        Catch ex As OleDb.OleDbException
            Return -1
        End Try
        ' The second lookup now finds the row just inserted and returns its ID without creating
        ' another row.
        MultiswitchAddPrimaryMakroId = MultiswitchGetPrimaryMakroId(MakroName)
        Return MultiswitchAddPrimaryMakroId

    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der Mulitswitch Rev.1 Macrodaten                                       ***
    '****************************************************************************************************
    Public Function MultiswitchAddMakroData(ByVal Data As myMultiswitchMakroData) As Boolean
        ' Stores one macro step as a row in tblmultiswitch_Rev1_MakroData, tied to its macro
        ' through MakroId, so a macro with n steps needs n calls. It returns True unless the
        ' insert raises an OleDbException, and shows no message in that case.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim myDataTable As DataTable = New DataTable
        Dim myCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        MultiswitchAddMakroData = True
        myCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroData]"
        myCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(myCommand)
        myAdapter.FillSchema(myDataTable, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = myDataTable.NewRow
        Row("MakroId") = Data.MakroId
        ' The property MakroSteps maps to the column MacroSteps, which is spelled with c.
        Row("MacroSteps") = Data.MakroSteps
        Row("PlayTime") = Data.PlayTime
        Row("RelaisStatus") = Data.RelaisStatus
        Row("Led OutBits") = Data.LedBitOut
        Row("Amp OutBits") = Data.AmpBitOut
        Row("Led Pwm 1") = Data.LedPwm1
        Row("Led Pwm 2") = Data.LedPwm2
        Row("Led Pwm 3") = Data.LedPwm3
        Row("Led Pwm 4") = Data.LedPwm4
        Row("Led Pwm 5") = Data.LedPwm5
        Row("Led Pwm 6") = Data.LedPwm6
        Row("Led Pwm 7") = Data.LedPwm7
        Row("Led Pwm 8") = Data.LedPwm8
        Row("Amp Pwm 1") = Data.AmpPwm1
        Row("Amp Pwm 2") = Data.AmpPwm2
        Row("Amp Pwm 3") = Data.AmpPwm3
        Row("Amp Pwm 4") = Data.AmpPwm4
        Row("Amp Pwm 5") = Data.AmpPwm5
        Row("Amp Pwm 6") = Data.AmpPwm6
        Row("Amp Pwm 7") = Data.AmpPwm7
        Row("Amp Pwm 8") = Data.AmpPwm8

        Try
            myDataTable.Rows.Add(Row)
            myAdapter.Update(myDataTable)
        Catch ex As OleDb.OleDbException
            MultiswitchAddMakroData = False
        End Try


    End Function
    '****************************************************************************************************
    '**** Methode zum abfragen der Mulitswitch Rev.1 Macroschritte                                     ***
    '****************************************************************************************************
    Public Function MultiswitchGetNumberOfSteps(ByVal MakroId As Integer) As Integer
        ' Counts the stored step rows of a macro; an unknown MakroId gives 0.
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroData]WHERE [MakroId]=" & MakroId.ToString
        dbCommand.Connection = myConnection
        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = dbCommand
        Adapter.Fill(dbTable)
        Try
            Return dbTable.Rows.Count
        Catch ex As OleDb.OleDbException
            Return -1
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der Mulitswitch Rev.1 Macrodaten                                        ***
    '****************************************************************************************************
    Public Function MultiswitchGetMacroData(ByVal MakroId As Integer, ByRef MacroData() As myMultiswitchMakroData) As Boolean
        ' Reads all step rows of a macro into a new array, one element per row. The query has no
        ' ORDER BY, so the array holds the steps in whatever order the database returns them. It
        ' returns False with MacroData unchanged when the macro has no steps.
        Dim Adapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim Row As DataRow
        Dim dbcommand As New OleDb.OleDbCommand
        Dim i As Integer
        dbcommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroData]WHERE [MakroId]=" & MakroId.ToString
        dbcommand.Connection = myConnection

        Adapter = New OleDb.OleDbDataAdapter
        Adapter.SelectCommand = dbcommand
        Adapter.Fill(dbTable)

        Try

            If dbTable.Rows.Count = 0 Then Return False
            ReDim MacroData(dbTable.Rows.Count - 1)

            For i = 0 To dbTable.Rows.Count - 1
                Row = dbTable.Rows(i)
                With MacroData(i)
                    ' Every column is assigned directly, so none of them may be Null.
                    .MakroId = Row("MakroId")
                    .MakroSteps = Row("MacroSteps")
                    .PlayTime = Row("PlayTime")
                    .RelaisStatus = Row("RelaisStatus")
                    .LedBitOut = Row("Led OutBits")
                    .AmpBitOut = Row("Amp OutBits")
                    .LedPwm1 = Row("Led Pwm 1")
                    .LedPwm2 = Row("Led Pwm 2")
                    .LedPwm3 = Row("Led Pwm 3")
                    .LedPwm4 = Row("Led Pwm 4")
                    .LedPwm5 = Row("Led Pwm 5")
                    .LedPwm6 = Row("Led Pwm 6")
                    .LedPwm7 = Row("Led Pwm 7")
                    .LedPwm8 = Row("Led Pwm 8")
                    .AmpPwm1 = Row("Amp Pwm 1")
                    .AmpPwm2 = Row("Amp Pwm 2")
                    .AmpPwm3 = Row("Amp Pwm 3")
                    .AmpPwm4 = Row("Amp Pwm 4")
                    .AmpPwm5 = Row("Amp Pwm 5")
                    .AmpPwm6 = Row("Amp Pwm 6")
                    .AmpPwm7 = Row("Amp Pwm 7")
                    .AmpPwm8 = Row("Amp Pwm 8")
                End With
            Next i

            Return True
        Catch ex As OleDb.OleDbException
            Return False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der Mulitswitch Rev.1 KeyNames                                          ***
    '****************************************************************************************************
    Public Sub MultiswitchGetKeyList(ByRef Data As ArrayList)
        ' Replaces the contents of Data with one myMultiswitchMakroList entry per stored macro
        ' name, holding the name and its Dataset ID.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbcommand As New OleDb.OleDbCommand
        Dim Row As DataRow
        Dim MakroID As Integer
        Dim MakroName As String

        dbcommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroKeyNames]"
        dbcommand.Connection = myConnection
        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = dbcommand
        myAdapter.Fill(dbTable)
        ' Cleared before the Try, so an empty table leaves the caller's list empty. Errors during
        ' the copy are ignored silently, which can leave a partly filled list.
        Data.Clear()

        Try

            If dbTable.Rows.Count = 0 Then Exit Sub

            For i As Integer = 0 To dbTable.Rows.Count - 1
                Row = dbTable.Rows(i)
                MakroID = Row("Dataset ID")
                MakroName = GetDBStr(Row, "MakroName")
                Data.Add(New myMultiswitchMakroList(MakroName, MakroID))
            Next

        Catch ex As OleDb.OleDbException
        End Try
    End Sub
    '****************************************************************************************************
    '**** Methode zum Löschen der Mulitswitch Rev.1 Macrodaten                                         ***
    '****************************************************************************************************
    Public Function MultiswitchDeleteMacro(ByVal MakroId As Integer) As Boolean
        ' Removes a macro in two steps: first all its step rows, then its name row, whose Dataset
        ' ID equals MakroId. It returns True only when the name row was found and deleted. A macro
        ' without steps is still handled, since the first step then deletes nothing.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand
        Dim Builder As OleDb.OleDbCommandBuilder
        Dim i As Integer

        dbCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroData]WHERE [MakroId]=" & MakroId.ToString
        dbCommand.Connection = myConnection
        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = dbCommand
        myAdapter.Fill(dbTable)
        Builder = New OleDb.OleDbCommandBuilder(myAdapter)
        Builder.QuotePrefix = "["
        Builder.QuoteSuffix = "]"
        Try
            For i = 0 To dbTable.Rows.Count - 1
                dbTable.Rows(i).Delete()
            Next
            ' After a successful Update the deleted rows are removed from dbTable, so the second
            ' Fill below starts from an empty table and the name row lands at index 0.
            myAdapter.Update(dbTable)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen von Multiswitch Makros", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

        ' The same command, adapter and table are reused for the name table. The step rows are
        ' already gone from the database at this point, so a failure below leaves a name row
        ' without steps.
        dbCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_MakroKeyNames]WHERE [Dataset ID]=" & MakroId.ToString
        dbCommand.Connection = myConnection
        myAdapter.SelectCommand = dbCommand
        myAdapter.Fill(dbTable)
        Builder = New OleDb.OleDbCommandBuilder(myAdapter)
        Builder.QuotePrefix = "["
        Builder.QuoteSuffix = "]"
        ' A missing name row returns False even though the step rows were deleted above.
        If dbTable.Rows.Count = 0 Then Return False
        Try
            dbTable.Rows(0).Delete()
            myAdapter.Update(dbTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen von Multiswitch Makros", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
#End Region

#Region " Methoden: tbl_multiswitch Rev.1 Soft-/Hardware-Profil-Tabelle "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_multiswitch Rev.1 Soft-/Hardware-Profil-Tabelle:                             ***
    '***    Methoden zum auslesen und schreiben von Profil Daten                                       ***
    '***    der multiswitch Rev.1                                                                      ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Updaten der Multiswitch Rev.1 Software Profil-Datenbanktabelle                  ***
    '****************************************************************************************************
    Public Function MultiswitchUpdateProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilData As myMultiswitchSoftwareData) As Boolean
        ' Update-or-insert for the multiswitch software profile, storing both the read data text
        ' and the settings XML. A missing row is inserted through MultiswitchAddProfil, whose
        ' result is returned.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_SoftwareProfil]" & _
                                " WHERE [Device Id]=" & DeviceId
        dbCommand.Connection = myConnection
        dbAdapter = New OleDb.OleDbDataAdapter()
        dbAdapter.SelectCommand = dbCommand
        dbAdapter.Fill(dbTable)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)
        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        Console.WriteLine(dbBuilder.GetUpdateCommand().CommandText)

        Try
            If dbTable.Rows.Count = 0 Then Return MultiswitchAddProfil(DeviceId, ProfilData)

            With dbTable.Rows(0)
                .Item("Device Id") = DeviceId
                ' Both text columns are overwritten together, so a caller that changes only one
                ' must pass the other's current value in ProfilData.
                .Item("MultiswitchReadData") = ProfilData.ReadData
                .Item("SettingsXml") = ProfilData.XmlSettings

                MultiswitchUpdateProfil = True
                dbAdapter.Update(dbTable)
                MultiswitchUpdateProfil = True
            End With
        Catch ex As OleDb.OleDbException
            MultiswitchUpdateProfil = False
            MsgBox("Datenbank Fehler beim Ändern eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            MultiswitchUpdateProfil = False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der Multiswitch Rev.1 Software Profildaten                             ***
    '****************************************************************************************************
    Private Function MultiswitchAddProfil(ByVal DeviceId As Integer, _
                                   ByVal ProfilData As myMultiswitchSoftwareData) As Boolean
        ' Inserts the profile row with both text columns; MultiswitchUpdateProfil calls it only
        ' after finding no row for the device.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbBuilder As OleDb.OleDbCommandBuilder
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_SoftwareProfil]"
        dbCommand.Connection = myConnection

        dbAdapter = New OleDb.OleDbDataAdapter(dbCommand)
        dbAdapter.FillSchema(dbTable, SchemaType.Source)
        dbBuilder = New OleDb.OleDbCommandBuilder(dbAdapter)
        dbBuilder.QuotePrefix = "["
        dbBuilder.QuoteSuffix = "]"

        Dim dbRow As DataRow = dbTable.NewRow
        dbRow("Device Id") = DeviceId
        dbRow("MultiswitchReadData") = ProfilData.ReadData
        dbRow("SettingsXml") = ProfilData.XmlSettings

        MultiswitchAddProfil = True

        Try
            dbTable.Rows.Add(dbRow)
            dbAdapter.Update(dbTable)
        Catch ex As OleDb.OleDbException
            MultiswitchAddProfil = False
            MsgBox("Datenbank Fehler beim Anlegen eines Geräte-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der Multiswitch Rev.1 Software Profil-Daten                             ***
    '****************************************************************************************************
    Public Function MultiswitchGetProfil(ByVal DeviceId As Integer, _
                                 ByRef ProfilData As myMultiswitchSoftwareData) As Boolean
        ' Copies both profile text columns into ProfilData, with Null read as empty text. It
        ' returns False and leaves ProfilData unchanged when the device has no row.
        Dim dbAdapter As OleDb.OleDbDataAdapter
        Dim dbTable As New DataTable
        Dim dbCommand As New OleDb.OleDbCommand

        dbCommand.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_SoftwareProfil]" & _
                                " WHERE [Device Id]=" & DeviceId
        dbCommand.Connection = myConnection
        dbAdapter = New OleDb.OleDbDataAdapter()
        dbAdapter.SelectCommand = dbCommand
        dbAdapter.Fill(dbTable)

        Try
            If dbTable.Rows.Count = 0 Then Return False

            With dbTable.Rows(0)
                ProfilData.ReadData = GetDBStr(dbTable.Rows(0), "MultiswitchReadData")
                ProfilData.XmlSettings = GetDBStr(dbTable.Rows(0), "SettingsXml")

                Return True
            End With
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen von Geräteinformationen (ByKey)!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function

#End Region

#Region " Methoden: tbl_multiswitch Rev.1- Sprachdatei "
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden: tbl_multiswitch Rev.1- Sprachdatei:                                              ***
    '***    Methoden zum auslesen und schreiben von Sprachtext der Multiswitch Hardware Rev.1          ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Sprachausgabe der multiswitch Rev. 1                               ***
    '****************************************************************************************************
    Public Function MultiswitchGetLanguageString(ByVal ObjectName As String, ByVal Language As String) As String
        ' Same lookup rules as NorvozaGetLanguageString, against the multiswitch text table.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Command.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_SoftwareLanguage]" & _
                              "WHERE [Objektname]=?"
        Command.Parameters.AddWithValue("@Objektname", ObjectName.ToString)
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return ""
            Row = Data.Rows(0)
            Return GetDBStr(Row, Language)

        Catch ex As OleDb.OleDbException
            Return ""
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der laguagte auf der multiswitch RevB. 1                               ***
    '****************************************************************************************************
    Public Function MultiswitchAddLanguageString(ByVal KeyName As String, ByVal Text As String) As Boolean
        ' Same insert rules as NorvozaAddLanguageString: an empty key gives False, and only
        ' the German text is stored.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        MultiswitchAddLanguageString = True
        If KeyName.Length = 0 Then Return False

        Command.CommandText = "SELECT * FROM [tblmultiswitch_Rev1_SoftwareLanguage]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(Command)
        myAdapter.FillSchema(Data, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = Data.NewRow
        Row("Objektname") = KeyName
        Row("Deutsch") = Text

        Try
            Data.Rows.Add(Row)
            myAdapter.Update(Data)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Sprachdatensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            MultiswitchAddLanguageString = False
        End Try

    End Function
#End Region

#Region " Network-IP-Liste - Tabelle"
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Method: Network-IP-Liste Tabelle:                                                          ***
    '***                                                                                               ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Speichern der IpAdressen                                                        ***
    '****************************************************************************************************
    Public Function NetworkAddIp(ByVal IpData As TIpListData) As Boolean
        ' Adds one entry to tblNetworkIpList with its type and the begin and end text of the
        ' address range. The row's Profil Id is not set here; NetworkGetIpList returns it as
        ' DataNumber for later removal.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim DataTable As DataTable = New DataTable
        Dim Row As DataRow
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder

        Command.CommandText = "SELECT * FROM [tblNetworkIpList]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(Command)
        myAdapter.FillSchema(DataTable, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = DataTable.NewRow
        Row("IpType") = IpData.IpType
        Row("IpBegin") = IpData.IpBegin
        Row("IpEnd") = IpData.IpEnd

        NetworkAddIp = True
        Try
            DataTable.Rows.Add(Row)
            myAdapter.Update(DataTable)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines IP-Datensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            NetworkAddIp = False
        End Try

    End Function
    '****************************************************************************************************
    '**** Methode zum löschen einer IpAdresse                                                        ***
    '****************************************************************************************************
    Public Function NetworkRemoveIp(ByVal ProfilId As Integer) As Boolean
        ' Deletes the IP list rows whose Profil Id equals ProfilId, which is the DataNumber value
        ' from NetworkGetIpList. It returns False when nothing matches.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim DataTable As DataTable = New DataTable
        Dim myCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim i As Integer

        ' The id goes into the SQL as a number, so ProfilId 5 yields [Profil Id]=5; every matching
        ' row is deleted in the loop below.
        myCommand.CommandText = "SELECT * FROM [tblNetworkIpList] WHERE [Profil Id]=" & ProfilId
        myCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = myCommand
        myAdapter.Fill(DataTable)

        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"
        If DataTable.Rows.Count = 0 Then Return False

        Try

            For i = 0 To DataTable.Rows.Count - 1
                DataTable.Rows(i).Delete()
            Next

            myAdapter.Update(DataTable)
            Return True
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim löschen von IP Datensatz!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Auslesen der eingetragenen IP-Adressen. FilterNum zum filtern bestimmter IPs     ***
    '****************************************************************************************************
    Public Function NetworkGetIpList(ByRef IpData() As TIpListData, ByVal IpType As Integer) As Boolean
        ' Reads the entries of one IpType into a new array, exposing Profil Id as DataNumber so
        ' that an entry can be passed to NetworkRemoveIp. It returns False with IpData unchanged
        ' when the type has no entries.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim DataTable As DataTable = New DataTable
        Dim Row As DataRow
        Dim myCommand As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim i As Integer

        myCommand.CommandText = "SELECT * FROM [tblNetworkIpList]" & _
                                 "WHERE [IpType]=" & IpType.ToString

        myCommand.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = myCommand
        myAdapter.Fill(DataTable)

        Try
            If DataTable.Rows.Count = 0 Then Return False
            ReDim IpData(DataTable.Rows.Count - 1)

            For i = 0 To DataTable.Rows.Count - 1
                Row = DataTable.Rows(i)
                With IpData(i)
                    ' Profil Id and IpType are read directly and must hold values; begin and end
                    ' may be Null and become empty text.
                    .DataNumber = Row("Profil Id")
                    .IpType = Row("IpType")
                    .IpBegin = GetDBStr(Row, "IpBegin")
                    .IpEnd = GetDBStr(Row, "IpEnd")
                End With
                ' Schritt weiter ...
            Next i
            ' Fertig ...
            Return True

        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim auslesen der IP Listen!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            Return False
        End Try

    End Function
#End Region

#Region " Netzwerk-Sprachdatei-Tabelle"
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '***                                                                                               ***
    '***    Methoden Netzwerk-Sprachdatei-Tabelle:                                                     ***
    '***    Methoden zum auslesen und schreiben von Netzwerk-Sprachtext                                ***
    '***                                                                                               ***
    '*****************************************************************************************************
    '*****************************************************************************************************
    '*****************************************************************************************************
    '****************************************************************************************************
    '**** Methode zum Auslesen der Netzwerk-Sprachausgabe                                              ***
    '****************************************************************************************************
    Public Function NetworkGetLanguageString(ByVal ObjectName As String, ByVal Language As String) As String
        ' Same lookup rules as NorvozaGetLanguageString, against the network text table.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Command.CommandText = "SELECT * FROM [tblnorvozanetwork_SoftwareLanguage]" & _
                              "WHERE [Objektname]=?"
        Command.Parameters.AddWithValue("@Objektname", ObjectName.ToString)
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter
        myAdapter.SelectCommand = Command
        myAdapter.Fill(Data)

        Dim Row As DataRow
        Try
            If Data.Rows.Count = 0 Then Return ""
            Row = Data.Rows(0)
            Return GetDBStr(Row, Language)

        Catch ex As OleDb.OleDbException
            Return ""
        End Try
    End Function
    '****************************************************************************************************
    '**** Methode zum Speichern der Netzwerk-Sprachausgabe                                             ***
    '****************************************************************************************************
    Public Function NetworkAddLanguageString(ByVal KeyName As String, ByVal Text As String) As Boolean
        ' Same insert rules as NorvozaAddLanguageString: an empty key gives False, and only
        ' the German text is stored.
        Dim myAdapter As OleDb.OleDbDataAdapter
        Dim Data As DataTable = New DataTable
        Dim Command As OleDb.OleDbCommand = New OleDb.OleDbCommand
        Dim builder As OleDb.OleDbCommandBuilder
        Dim Row As DataRow

        NetworkAddLanguageString = True
        If KeyName.Length = 0 Then Return False

        Command.CommandText = "SELECT * FROM [tblnorvozanetwork_SoftwareLanguage]"
        Command.Connection = myConnection

        myAdapter = New OleDb.OleDbDataAdapter(Command)
        myAdapter.FillSchema(Data, SchemaType.Source)
        builder = New OleDb.OleDbCommandBuilder(myAdapter)
        builder.QuotePrefix = "["
        builder.QuoteSuffix = "]"

        Row = Data.NewRow
        Row("Objektname") = KeyName
        Row("Deutsch") = Text

        Try
            Data.Rows.Add(Row)
            myAdapter.Update(Data)
        Catch ex As OleDb.OleDbException
            MsgBox("Datenbank Fehler beim Anlegen eines Sprachdatensatzes!", MsgBoxStyle.Exclamation + MsgBoxStyle.OKOnly, "Datenbankfehler")
            NetworkAddLanguageString = False
        End Try

    End Function
#End Region

End Class
