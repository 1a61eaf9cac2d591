#Region " Imports "

Imports System.Data.OleDb
Imports System.IO
Imports System.Security.Cryptography
Imports System.Text
Imports MivoTix

#End Region

Partial Public Class frm_tubemeter_Rev1
    Inherits System.Windows.Forms.Form

#Region " Alarm Einstellungen "

    ''' <summary>
    ''' Makes the five shutdown-action checkboxes behave like radio buttons: clicking one checks it
    ''' and clears the other four, so NotAusTimer_Tick sees at most one of them checked after any of
    ''' these clicks.
    ''' </summary>
    Private Sub alarm_ChkStandby_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_ChkStandby.Click
        alarm_ChkPcOff.Checked = False
        alarm_ChkStandby.Checked = True
        alarm_ChkRestart.Checked = False
        alarm_ChkSleep.Checked = False
        alarm_ChkDoNothing.Checked = False
    End Sub

    Private Sub alarm_ChkRestart_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_ChkRestart.Click
        alarm_ChkPcOff.Checked = False
        alarm_ChkStandby.Checked = False
        alarm_ChkRestart.Checked = True
        alarm_ChkSleep.Checked = False
        alarm_ChkDoNothing.Checked = False
    End Sub

    Private Sub alarm_ChkSleep_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_ChkSleep.Click
        alarm_ChkPcOff.Checked = False
        alarm_ChkStandby.Checked = False
        alarm_ChkRestart.Checked = False
        alarm_ChkSleep.Checked = True
        alarm_ChkDoNothing.Checked = False
    End Sub

    Private Sub alarm_ChkDoNothing_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_ChkDoNothing.Click
        alarm_ChkPcOff.Checked = False
        alarm_ChkStandby.Checked = False
        alarm_ChkRestart.Checked = False
        alarm_ChkSleep.Checked = False
        alarm_ChkDoNothing.Checked = True
    End Sub

    ''' <summary>
    ''' Only sets the flag that acknowledges the alarm sound; whatever reads QuittierenFlag decides
    ''' when the sound stops.
    ''' </summary>
    Private Sub alarm_SoundAck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_SoundAck.Click
        QuittierenFlag = True
    End Sub

    ''' <summary>
    ''' Setting the counter to 1 starts the acknowledge window in NotAusTimer_Tick, which then
    ''' counts it up on each tick; any nonzero value also keeps the shutdown countdown at zero.
    ''' </summary>
    Private Sub alarm_AckDown_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_AckDown.Click
        CntAlarmAck = 1
    End Sub

    ''' <summary>
    ''' Loop and activate are persisted straight away, so the stored profile always matches these
    ''' two checkboxes after a click.
    ''' </summary>
    Private Sub alarm_SoundLoop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_SoundLoop.Click
        SaveSoftwareSettingsToDatabase()
    End Sub

    Private Sub alarm_SoundActivate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles alarm_SoundActivate.Click
        SaveSoftwareSettingsToDatabase()
    End Sub

    ''' <summary>
    ''' Drives two tick counters: a nonzero value means the countdown is running, and zero means it
    ''' is idle. While the acknowledge window runs, the shutdown counter is forced back to 0 on
    ''' every tick, so no shutdown can fire inside that window.
    ''' </summary>
    Private Sub NotAusTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles NotAusTimer.Tick
        If CntAlarmAck Then
            CntAlarmAck += 1
            CntPcOff = 0
        End If
        If CntPcOff Then
            CntPcOff += 1
        End If
        ' The acknowledge window lasts alarm_DownDeactivate × 60 ticks. For example, with 5 the
        ' counter runs 1, 2, … 301 and is cleared once it passes 300.
        If CntAlarmAck > (alarm_DownDeactivate.ValueInt * 60) Then
            CntAlarmAck = 0
        End If
        ' The shutdown counter fires one tick after it passes alarm_PcDownTime. For example, with
        ' 10 it runs 1 … 11, then resets and acts. When "do nothing" is checked, no branch below
        ' matches, so the counter only resets.
        If CntPcOff > (alarm_PcDownTime.ValueInt) Then
            CntPcOff = 0
            If alarm_ChkPcOff.Checked Then
                Utilities.WindowsController.ExitWindows(Utilities.RestartOptions.PowerOff, True)
            ElseIf alarm_ChkStandby.Checked Then
                Utilities.WindowsController.ExitWindows(Utilities.RestartOptions.Standby, True)
            ElseIf alarm_ChkRestart.Checked Then
                Utilities.WindowsController.ExitWindows(Utilities.RestartOptions.Restart, True)
            ElseIf alarm_ChkSleep.Checked Then
                Utilities.WindowsController.ExitWindows(Utilities.RestartOptions.Sleep, True)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Copies the current control values into a settings object, serialises it to an XML string and
    ''' stores that string as the device's profile. LoadSoftwareSettingFromDatabase reads the same
    ''' fields back, so a field added here must be added there as well.
    ''' </summary>
    Private Sub SaveSoftwareSettingsToDatabase()
        Dim Setting As New SoftwareSettings.CTubemeterSoftwareSettings
        Setting.LedBlink = tubemeter_LedBlink.Checked
        Setting.AlarmLevel = alarm_AlarmLevel.ValueInt
        Setting.SoundPath = alarm_SoundPath.Text
        Setting.EnableAlarmSound = alarm_SoundActivate.Checked
        Setting.EnableLoopAlarmSound = alarm_SoundLoop.Checked
        Setting.AlarmTimeout = alarm_PcDownTime.ValueInt
        Setting.AlarmAckTimeout = alarm_DownDeactivate.ValueInt
        Setting.TraceDeleteDays = trace_DeleteTime.ValueInt
        Setting.DownTypeDoNothing = alarm_ChkDoNothing.Checked
        Setting.DownTypeDoRuhezustand = alarm_ChkSleep.Checked
        Setting.DownTypeDoRestart = alarm_ChkRestart.Checked
        Setting.DownTypeDoStandby = alarm_ChkStandby.Checked
        Setting.DownTypeDoPowerOff = alarm_ChkPcOff.Checked
        Setting.xml_ExportEnable = xml_ExportEnable.Checked
        Setting.xml_ExportTime = xml_ExportTime.ValueInt
        Setting.xml_ExportFilePath = xml_ExportFilePath.Text
        '------------------------------------------------------------------------------------------------------------------------------
        'Serialisieren und in Datenbank eintragen
        Dim xmldObject As New System.Xml.Serialization.XmlSerializer(GetType(SoftwareSettings.CTubemeterSoftwareSettings))
        ' The XML is built in memory rather than in a file because only the resulting string goes
        ' to the database.
        Dim msObject As New MemoryStream
        'In MemoryStream speichern
        Dim swObject As New StreamWriter(msObject)
        xmldObject.Serialize(swObject, Setting)

        'MemoryStream in string konvertieren
        Dim MyXml As New MivoTix.Xml
        ' Rewinds the stream so that the conversion to a string starts at the first serialised
        ' byte rather than at the end of the writes.
        msObject.Position = 0
        Dim XmlString As String = MyXml.MemoryStreamToString(msObject)
        swObject.Close()

        '------------------------------------------------------------------------------------------------------------------------------
        Dim SettingData As DataBaseAccessDeclerations.myTubemeterSoftwareData
        SettingData.XmlSettings = XmlString
        ' The profile is keyed by the device ID, so each device keeps its own settings record.
        frm_Main.DataBaseIntern.TubemeterUpdateProfil(Cd_Devicedata.DeviceID, SettingData)
    End Sub

    ''' <summary>
    ''' Restores the profile saved by SaveSoftwareSettingsToDatabase into the controls, then applies
    ''' the skin file. If a USB device is attached, it also pushes the LED-blink choice into the
    ''' device's configuration register.
    ''' </summary>
    Private Sub LoadSoftwareSettingFromDatabase()
        Dim SettingData As DataBaseAccessDeclerations.myTubemeterSoftwareData
        frm_Main.DataBaseIntern.TubemeterGetProfil(Cd_Devicedata.DeviceID, SettingData)

        Dim MyXml As New MivoTix.Xml
        Dim Setting As New SoftwareSettings.CTubemeterSoftwareSettings
        ' The stored XML string is turned back into a stream so that the XmlSerializer can read it
        ' through a UTF-8 StreamReader.
        Dim msObject As MemoryStream = MyXml.StringToMemoryStream(SettingData.XmlSettings)

        ' Deserialisieren
        Dim xmldObject As New System.Xml.Serialization.XmlSerializer(GetType(SoftwareSettings.CTubemeterSoftwareSettings))
        Dim UTF8 As New UTF8Encoding
        Dim srObject As New StreamReader(msObject, System.Text.Encoding.UTF8)
        ' If deserialisation fails, the exception is swallowed and Setting keeps the freshly
        ' constructed default object. Those defaults are then written into every control below.
        Try
            Setting = xmldObject.Deserialize(srObject)
            srObject.Close()
        Catch ex As Exception
        End Try
        '------------------------------------------------------------------------------------------------------------------------------
        'Werte zuweisen
        '------------------------------------------------------------------------------------------------------------------------------

        tubemeter_LedBlink.Checked = Setting.LedBlink
        alarm_AlarmLevel.ValueInt = Setting.AlarmLevel
        alarm_SoundPath.Text = Setting.SoundPath
        alarm_SoundActivate.Checked = Setting.EnableAlarmSound
        alarm_SoundLoop.Checked = Setting.EnableLoopAlarmSound
        alarm_PcDownTime.ValueInt = Setting.AlarmTimeout
        alarm_DownDeactivate.ValueInt = Setting.AlarmAckTimeout
        trace_DeleteTime.ValueInt = Setting.TraceDeleteDays
        alarm_ChkDoNothing.Checked = Setting.DownTypeDoNothing
        alarm_ChkSleep.Checked = Setting.DownTypeDoRuhezustand
        alarm_ChkRestart.Checked = Setting.DownTypeDoRestart
        alarm_ChkStandby.Checked = Setting.DownTypeDoStandby
        alarm_ChkPcOff.Checked = Setting.DownTypeDoPowerOff
        xml_ExportEnable.Checked = Setting.xml_ExportEnable
        xml_ExportTime.ValueInt = Setting.xml_ExportTime
        ' The export timer works in milliseconds, while the field holds seconds. For example, 30
        ' becomes 30000.
        XmlWriteTimer.Interval = xml_ExportTime.ValueInt * 1000
        xml_ExportFilePath.Text = Setting.xml_ExportFilePath
        ' Both "now" options are always cleared on load, whatever state they were in before.
        trace_NowEnable.Checked = False
        xml_NowEnable.Checked = False

        ' Allgemeine Einstellungen laden
        LoadGlobalSettings()

        '------------------------------------------------------------------------------------------------------------------------------
        'Einstellungen an Gerät senden
        '------------------------------------------------------------------------------------------------------------------------------
        ' Konfiguration bearbeiten
        ' The whole register is written, so it starts from what the USB device holds now. Without
        ' a connected USB device (network client, device not found) the register is not known yet.
        If Cd_HIDConnected = False Then Exit Sub
        Dim ReadOk As Boolean
        ' The register block is read back first so that every byte except the LED-blink bit in
        ' Config is written back unchanged by WriteToDevice.
        Cd_TubemeterData.CreateStructureFromString(Cd_HIDControl.DirectReadFromDevice(Cd_HIDDeviceIndex, ReadOk))
        Dim Config As Byte = Cd_TubemeterData.Config
        ' Only the LED-blink bit of Config is changed; the other bits keep the values just read
        ' from the device.
        SetBit(Config, TubemeterRev1LedBlink, tubemeter_LedBlink.Checked)
        Cd_TubemeterData.Config = Config
        ' Gerät neu konfigurieren
        WriteToDevice(Cd_TubemeterData)

    End Sub

    ''' <summary>
    ''' Loads skin settings from skin\GlobalSkinSettings.xml under the program folder and applies
    ''' them to every control found by FillObjectList.
    ''' </summary>
    Private Sub LoadGlobalSettings()
        'Global Display settings
        Dim GlobalSkinSettings As New SoftwareSettings.CGlobalSkinSettings
        Dim SerialisierungGlobalSkinSettings As New System.Xml.Serialization.XmlSerializer(GetType(SoftwareSettings.CGlobalSkinSettings))

        'File is always placed in skin path
        Dim global_skin_filename As String = Application.StartupPath & "\skin\GlobalSkinSettings.xml"

        'Create default configuration
        Dim Reader As StreamReader
        ' A missing or unreadable file leaves GlobalSkinSettings at its defaults. Closing the
        ' reader in the Catch releases the file before it is rewritten below.
        Try
            Reader = File.OpenText(global_skin_filename)
            GlobalSkinSettings = SerialisierungGlobalSkinSettings.Deserialize(Reader)
            Reader.Close()
        Catch ex As Exception
            If Reader IsNot Nothing Then Reader.Close()
        End Try
        'save back history
        Dim Writer As StreamWriter
        Dim Serialisierung As New System.Xml.Serialization.XmlSerializer(GetType(SoftwareSettings.CGlobalSkinSettings))
        ' The settings are always written back, so a missing file is created with default values
        ' and an existing one is rewritten in normalised form. File.CreateText overwrites the
        ' file.
        Writer = File.CreateText(global_skin_filename)
        Serialisierung.Serialize(Writer, GlobalSkinSettings)
        Writer.Close()

        'Create controls array
        Dim ControlsArray As New Collection
        FillObjectList(ControlsArray, Me.Controls)
        ' Each colour setting is indexed 0, 1 and 2 as red, green and blue for Color.FromArgb. The
        ' type tests compare exact types with Is, so subclasses of these control types are not
        ' restyled.
        For Each ctrl As Windows.Forms.Control In ControlsArray
            'Color for Textboxes
            If GetType(MivoTix.TextBox) Is ctrl.GetType Then
                Dim ctrl_textbox As MivoTix.TextBox = ctrl
                ctrl_textbox.BackColor = Color.FromArgb(GlobalSkinSettings.EditBoxColorInActive(0), GlobalSkinSettings.EditBoxColorInActive(1), GlobalSkinSettings.EditBoxColorInActive(2))
                ctrl_textbox.BackColor1 = Color.FromArgb(GlobalSkinSettings.EditBoxColorInActive(0), GlobalSkinSettings.EditBoxColorInActive(1), GlobalSkinSettings.EditBoxColorInActive(2))
                ctrl_textbox.EditColor = Color.FromArgb(GlobalSkinSettings.EditBoxColorActive(0), GlobalSkinSettings.EditBoxColorActive(1), GlobalSkinSettings.EditBoxColorActive(2))
            End If
            'ButtonColor
            If GetType(Button) Is ctrl.GetType Then
                Dim button As Button = ctrl
                button.BackColor = Color.FromArgb(GlobalSkinSettings.ButtonBackColor(0), GlobalSkinSettings.ButtonBackColor(1), GlobalSkinSettings.ButtonBackColor(2))
            End If
            'Color for Bargraph
            If GetType(BarGraph) Is ctrl.GetType Then
                Dim bar As BarGraph = ctrl
                bar.BarInnerColor = Color.FromArgb(GlobalSkinSettings.BarBackgroundColor(0), GlobalSkinSettings.BarBackgroundColor(1), GlobalSkinSettings.BarBackgroundColor(2))
                bar.SkaleColor = Color.FromArgb(GlobalSkinSettings.BarScaleColor(0), GlobalSkinSettings.BarScaleColor(1), GlobalSkinSettings.BarScaleColor(2))
                bar.BorderColor = Color.FromArgb(GlobalSkinSettings.BarBorderColor(0), GlobalSkinSettings.BarBorderColor(1), GlobalSkinSettings.BarBorderColor(2))
            End If
            'Color von Groupboxen
            If GetType(GroupBox) Is ctrl.GetType Then
                Dim grpbox As GroupBox = ctrl
                grpbox.BackColor = Color.FromArgb(GlobalSkinSettings.GroupBoxBackColor(0), GlobalSkinSettings.GroupBoxBackColor(1), GlobalSkinSettings.GroupBoxBackColor(2))
            End If
            'Color of Dock
            If GetType(TD.SandDock.DockControl) Is ctrl.GetType Then
                Dim grpbox As TD.SandDock.DockControl = ctrl
                grpbox.BackColor = Color.FromArgb(GlobalSkinSettings.DockBackColor(0), GlobalSkinSettings.DockBackColor(1), GlobalSkinSettings.DockBackColor(2))
            End If
            'Color of C1Char
            If GetType(C1.Win.C1Chart.C1Chart) Is ctrl.GetType Then
                Dim C1Chart As C1.Win.C1Chart.C1Chart = ctrl
                C1Chart.BackColor = Color.FromArgb(GlobalSkinSettings.ChartBackColor(0), GlobalSkinSettings.ChartBackColor(1), GlobalSkinSettings.ChartBackColor(2))
            End If
            'ON/OFF Button
            If GetType(BitButton) Is ctrl.GetType Then
                Dim BtnDigi As BitButton = ctrl
                ' A missing or invalid image path is ignored, and the button keeps the images it
                ' already had.
                Try
                    BtnDigi.TrueImage = Image.FromFile(GlobalSkinSettings.ChkOn)
                    BtnDigi.FalseImage = Image.FromFile(GlobalSkinSettings.ChkOff)
                    BtnDigi.BackgroundImage = Image.FromFile(GlobalSkinSettings.ChkOff)
                Catch ex As Exception
                End Try
            End If
            'Color of Tab (SandDock.DocumentContainer)
            If GetType(TD.SandDock.DocumentContainer) Is ctrl.GetType Then
                Dim DocContainer As TD.SandDock.DocumentContainer = ctrl
                Dim office03Renderer As New TD.SandDock.Rendering.Office2003Renderer
                Dim WhidbeyRenderer As New TD.SandDock.Rendering.WhidbeyRenderer
                Dim EverettRenderer As New TD.SandDock.Rendering.EverettRenderer
                ' TabStyle 0 gives the Office 2003 look, 1 Whidbey and 2 Everett. Any other value
                ' falls back to Office 2003.
                Select Case GlobalSkinSettings.TabStyle
                    Case 0
                        DocContainer.Renderer = office03Renderer
                    Case 1
                        DocContainer.Renderer = WhidbeyRenderer
                    Case 2
                        DocContainer.Renderer = EverettRenderer
                    Case Else
                        DocContainer.Renderer = office03Renderer
                End Select
            End If
        Next
    End Sub

#End Region

    ''' <summary>
    ''' Lets the user pick an .afd4 image from the firmwareupdates folder and hands it to Flash
    ''' together with the current device data, which Flash uses for its compatibility checks and
    ''' updates in place.
    ''' </summary>
    Private Sub mnu_flashen_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_flashen.Activate
        ' Öffnen-Dialog öffnen
        Dim dlgOpen As New OpenFileDialog

        dlgOpen.Filter = "MivoTix Flash File afd4 (*.afd4)|*.afd4"
        dlgOpen.FilterIndex = 1
        dlgOpen.InitialDirectory = Application.StartupPath + "\firmwareupdates"

        If dlgOpen.ShowDialog = DialogResult.OK Then
            If Not dlgOpen.FileName Is Nothing Then
                ' Datei öffnen
                ' AFD-Datei als Parameter des Flash- Vorgangs verwenden
                Flash(dlgOpen.FileName.ToString, 0, Cd_TubemeterData)
            End If
        End If
    End Sub

    Private Sub mnu_DisplayDefault_Activate(ByVal sender As Object, ByVal e As EventArgs) Handles mnu_DisplayDefault.Activate
        DocumentContainer.Manager.SetLayout(DockTabLayoutDefault)
    End Sub

    ''' <summary>
    ''' Splits a value into two bytes, high byte first. For example, 1234 gives 4 and 210 (1234 \
    ''' 256 = 4, 1234 − 1024 = 210). Values above 65535 or below 0 make Convert.ToByte throw an
    ''' OverflowException.
    ''' </summary>
    Private Sub IntToBytes(ByVal Value As Integer, ByRef Bytes() As Byte)
        Dim FirstByte, SecondByte As Integer
        FirstByte = Value \ 256
        SecondByte = Value - (FirstByte * 256)

        Bytes(0) = System.Convert.ToByte(FirstByte)
        Bytes(1) = System.Convert.ToByte(SecondByte)
    End Sub
    ''' <summary>
    ''' Reverses IntToBytes by reading two bytes as a big-endian 16-bit number. For example, bytes 4
    ''' and 210 give 4 × 256 + 210 = 1234.
    ''' </summary>
    Private Function getINT16(ByVal Buffer() As Byte, ByVal index As Integer) As Integer
        ' Calculate integer from buffer array
        Return (256 * Buffer(index)) + Buffer(index + 1)
    End Function

    ''' <summary>
    ''' Reads an encrypted firmware image, decrypts it and checks its SHA-512 against the stored
    ''' signature. It then shows the image header for confirmation and checks OS, firmware, hardware
    ''' and VID/PID against the connected device. It writes the device's production data into the
    ''' image, puts the device into flash mode and streams the image in 16-byte packets.
    ''' </summary>
    Private Function Flash(ByRef AFDFilename As String, ByRef LanguageID As Integer, ByRef Data As myTranslationClasses.tubemeter_Rev1) As Boolean


        Dim Flash_Adress_High As Integer
        Dim Flash_Adress_Low As Integer
        Dim Flash_Adress_Prod As Integer
        Dim Flash_Adress_FlashCounter As Integer
        Dim Flash_Adress_Serial As Integer
        Dim Flash_Adress_Year As Integer
        Dim Flash_Adress_Month As Integer

        ' Reader für das gesamte AFD- Object und für die InfoBlocks
        Dim Reader As BinaryReader
        Dim AFDStreamReader As StreamReader

        ' The decrypted image is 65536 bytes (indices 0 to &HFFFF). Header fields and flash
        ' addresses below index directly into this array.
        Dim bFileData(&HFFFF) As Byte ' Puffer für entschlüsselten Datei-Inhalt
        Dim AFD(&H10000) As Char ' Puffer für AFD- Datei-Inhalt

        Dim Signature(64) As Byte
        Dim ByteArray(15) As Byte
        Dim Init_Vector(31) As Byte

        ' Fortschrittsfenster
        Dim Fortschrittsfenster As New frm_flashPoupup
        Dim Percent As Integer = 0

        Dim bFileData2() As Byte

        ' AFD in bytecode einlesen
        ' File- Streamreader öffnen

        AFDStreamReader = New StreamReader(AFDFilename, False)
        Reader = New BinaryReader(AFDStreamReader.BaseStream)
        ' File- Information einlesen
        '----------------------------------------------------

        ' Gesamte Datei in ein Byte- Array einlesen...
        bFileData2 = Reader.ReadBytes(&H10010)
        ByteArray = Reader.ReadBytes(&H10)
        Init_Vector = Reader.ReadBytes(&H20)
        Signature = Reader.ReadBytes(&H40)

        Reader.Close()

        ' Daten entschlüsseln
        ' Entschlüsselung- Object erzeugen
        Dim enc As SymmetricAlgorithm
        ' Entschlüsseln
        enc = SymmetricAlgorithm.Create()
        enc.KeySize = 256
        Dim dec As ICryptoTransform
        ' CreateDecryptor takes the key first and the IV second, so the 32-byte Init_Vector is
        ' used as the 256-bit key and the 16-byte ByteArray as the IV.
        dec = enc.CreateDecryptor(Init_Vector, ByteArray)
        ' Byte- Array entschlüsseln
        dec.TransformBlock(bFileData2, 0, &H10010, bFileData, 0)


        ' Hash über die Daten bilden zur HashProbe
        Dim sha_hash As New SHA512Managed
        ' The SHA-512 hash is taken over the whole decrypted buffer and is 64 bytes long, matching
        ' the signature block read from the file.
        sha_hash.ComputeHash(bFileData)
        Dim Hash() As Byte
        Hash = sha_hash.Hash

        ' Prüfen ob Signatur korrekt ist, error bei unterschiedlichen byte-strings

        Dim Signatur As Boolean
        Signatur = (Signature.Length = Hash.Length)


        ' Any byte that differs clears Signatur. Every byte is compared, and the loop does not
        ' stop at the first mismatch.
        For i As Integer = 0 To Signature.Length - 1
            If ((Signature(i) <> Hash(i))) Then
                Signatur = False
            End If
        Next


        ' The header is a run of big-endian 16-bit fields at offsets 0 to 12, then a type
        ' character at 14, then the vendor and product IDs at 15 and 17.
        Dim OS_Low As Integer = getINT16(bFileData, 0)
        Dim OS_high As Integer = getINT16(bFileData, 2)

        Dim FirmwareRev As Integer = getINT16(bFileData, 4)
        Dim FirmwareRevMax As Integer = getINT16(bFileData, 6)

        Dim Hardware_Rev_Low As Integer = getINT16(bFileData, 8)
        Dim Hardware_Rev_High As Integer = getINT16(bFileData, 10)
        Dim Firmware_New As Integer = getINT16(bFileData, 12)
        Dim Firmware_Type As Char = Chr(bFileData(14))

        Dim AFD_VendorID As Integer = getINT16(bFileData, 15)
        Dim AFD_ProductID As Integer = getINT16(bFileData, 17)

        Dim OsFirmwareRev As String


        If (Signatur = True) Then
            OsFirmwareRev = Texts.Valid
        Else
            OsFirmwareRev = Texts.InValid
            ' An image whose hash does not match is rejected before the user is asked anything.
            Return False
        End If

        ' Message exit box
        Dim msg As String

        msg = Texts.FlashText
        Dim caption As String = Texts.FlashCaption
        Dim buttons As MessageBoxButtons = MessageBoxButtons.OKCancel
        Dim result As DialogResult

        msg = msg + vbLf + vbLf

        ' Version values are stored in hundredths and shown with two decimals, so 150 is displayed
        ' as 1.50.
        msg = msg + Texts.Signatur + " " + OsFirmwareRev + _
        vbLf + Texts.FirmwareForDevice + _
        " Vendor ID " + AFD_VendorID.ToString + "  Product ID " + AFD_ProductID.ToString _
         + vbLf + Texts.ValidOs + " " + _
        (OS_Low / 100).ToString("F2") + " - " + (OS_high / 100).ToString("F2") + vbLf + Texts.ValidHw + _
        " " + (Hardware_Rev_Low / 100).ToString("F2") + " - " + (Hardware_Rev_High / 100).ToString("F2") _
        + vbLf + Texts.NewFirmware + " " + (Firmware_New / 100).ToString("F2") + Firmware_Type.ToString

        result = MessageBox.Show(Me, msg, caption, buttons, _
                                 MessageBoxIcon.Question, _
                                 MessageBoxDefaultButton.Button1)
        If result = Windows.Forms.DialogResult.Cancel Then Return False

        ' Kompatibilität prüfen
        If (Not (Data.OS_Version >= OS_Low And Data.OS_Version <= OS_high)) Then
            MessageBox.Show(Texts.OsNotValid + vbLf + Texts.OsFound + " " + Data.OS_Version.ToString + vbLf + Texts.OsValidWith + " " + (OS_Low / 100).ToString("F2") + " - " + (OS_high / 100).ToString("F2"))
            Return False
        End If

        If (Not (Data.FirmwareRevision >= FirmwareRev And Data.FirmwareRevision < FirmwareRevMax)) Then
            MessageBox.Show(Texts.FirmwareNotValid + vbLf + Texts.FirmwareFound + Data.FirmwareRevision.ToString + vbLf + Texts.FirmwareValidWith + " " + FirmwareRev.ToString + "-" + FirmwareRevMax.ToString)
            Return False
        End If

        If (Not (Data.HardwareRevision >= Hardware_Rev_Low And Data.HardwareRevision <= Hardware_Rev_High)) Then
            MessageBox.Show(Texts.HardwareNotValid + vbLf + Texts.HardwareFound + " " + Data.HardwareRevision.ToString + vbLf + Texts.HardwareValidWith + " " + (Hardware_Rev_Low / 100).ToString("F2") + " - " + (Hardware_Rev_High / 100).ToString("F2"))
            Return False
        End If

        Dim DeviceInformation As MyUSB.myDeviceStruct
        DeviceInformation = Cd_HIDControl.DeviceArray.Item(Cd_HIDDeviceIndex)

        ' Prüfen ob die geladene Firmware auch auf das Gerät passt
        If (DeviceInformation.DeviceVID) <> AFD_VendorID Or (DeviceInformation.DevicePID) <> AFD_ProductID Then
            MessageBox.Show(Texts.DeviceIncompatible)
            Return False
        End If

        Dim Int_Array(1) As Byte

        Dim Counter As Integer

        ' These are fixed positions inside the decrypted image where the device's own data is
        ' stored, so that flashing does not lose it. Month and year take one byte each; the others
        ' take two bytes, high byte first.
        Flash_Adress_High = 60912
        Flash_Adress_Low = 60914
        Flash_Adress_Prod = 60916
        Flash_Adress_Serial = 60918
        Flash_Adress_FlashCounter = 60920

        Flash_Adress_Month = 60922
        Flash_Adress_Year = 60923

        '----------------------------------------
        ' Programmierdaten für Prod.Info eintragen...
        IntToBytes(Data.OS_Version, Int_Array)
        bFileData(Flash_Adress_High) = Int_Array(0)
        bFileData(Flash_Adress_High + 1) = Int_Array(1)
        IntToBytes(Data.HardwareRevision, Int_Array)
        bFileData(Flash_Adress_Prod) = Int_Array(0)
        bFileData(Flash_Adress_Prod + 1) = Int_Array(1)
        IntToBytes(Data.Serialnumber, Int_Array)
        bFileData(Flash_Adress_Serial) = Int_Array(0)
        bFileData(Flash_Adress_Serial + 1) = Int_Array(1)
        ' The flash counter stored in the image is one higher than the device's current value.
        IntToBytes(Data.Flashcounter + 1, Int_Array)
        bFileData(Flash_Adress_FlashCounter) = Int_Array(0)
        bFileData(Flash_Adress_FlashCounter + 1) = Int_Array(1)

        bFileData(Flash_Adress_Month) = Data.ProductionMonth
        bFileData(Flash_Adress_Year) = Data.ProductionYear
        '----------------------------------------

        LogTimer.Enabled = False
        ReadTimer.Enabled = False

        ' FlashPopUp starten
        Fortschrittsfenster.Activate()
        Fortschrittsfenster.Visible = True
        ' Flash- Adresse korrekt einstellen
        Data.Flash_Data = ""

        ' A fixed 16-character payload is sent with the FlashBoot command before any image data.
        Data.Flash_Data += "V"
        Data.Flash_Data += "i"
        Data.Flash_Data += "#"
        Data.Flash_Data += Chr(&HAE)
        Data.Flash_Data += Chr(&HE3)
        Data.Flash_Data += "l"
        Data.Flash_Data += Chr(&H19)
        Data.Flash_Data += Chr(&H99)
        Data.Flash_Data += Chr(&H14)
        Data.Flash_Data += Chr(&HAA)
        Data.Flash_Data += Chr(&HCC)
        Data.Flash_Data += Chr(&HFA)
        Data.Flash_Data += "!"
        Data.Flash_Data += Chr(&HB4)
        Data.Flash_Data += "7"
        Data.Flash_Data += "#"
        ' Flash- Befehl an Gerät
        If (Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.tubemeter_Rev1.TransferTypeRegister.FlashBoot)) = False) Then
            MsgBox("Flash Fehler beim schreiben !")
            Exit Function

        End If
        'Thread Sleep is important because we need to wait for the device to Reset / otherwise you get an exception here later (because of USB-Buffer)
        Threading.Thread.Sleep(2000)


        Dim SpeicherAddr As Integer
        ' Only &HDC00 to &HEDFF of the image is sent, 16 bytes per packet. That is 288 packets,
        ' starting at &HDC00, &HDC10, … &HEDF0.
        For SpeicherAddr = &HDC00 To &HEDFF Step 16

            Data.Flash_Adress = SpeicherAddr

            'update progress
            Percent = (Data.Flash_Adress - &HDC00) / (&HEDEF - &HDC00) * 100
            Fortschrittsfenster.FlashBar.Value = Percent
            Fortschrittsfenster.Fortschritt.Text = Percent.ToString + " %"

            ' The refreshes and the short sleep keep both windows repainted, because this loop
            ' runs on the UI thread.
            Me.Refresh()
            Fortschrittsfenster.Refresh()
            Fortschrittsfenster.BringToFront()
            Fortschrittsfenster.Focus()
            Threading.Thread.Sleep(50)

            Data.Flash_Data = ""
            Dim bFlashData(16) As Byte

            'Create Flash Data
            For Counter = 0 To &HF
                'send flash data 16 Byte
                Data.Flash_Data += Chr((bFileData(Data.Flash_Adress + (Counter))) Xor &H5A)
                bFlashData(Counter) = bFileData(Data.Flash_Adress + (Counter))
            Next

            ' Flash- Befehl an Gerät
            If (Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.tubemeter_Rev1.TransferTypeRegister.FlashBoot)) = False) Then
                ' After a failed write the same packet is sent once more. A second failure closes
                ' the progress window and leaves the function without sending FlashEnd.
                MsgBox("Flash Fehler beim schreiben !")
                If Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.tubemeter_Rev1.TransferTypeRegister.FlashBoot)) = False Then
                    Fortschrittsfenster.Close()
                    Exit Function
                End If
            End If

        Next
        ' Progress bar schließen
        Fortschrittsfenster.Visible = False
        Fortschrittsfenster.Close()
        Fortschrittsfenster.Dispose()
        Threading.Thread.Sleep(200)
        ' Flash- Ende an Gerät
        Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.tubemeter_Rev1.TransferTypeRegister.FlashEnd))

        ' Both timers are left off after flashing.
        ReadTimer.Enabled = False
        LogTimer.Enabled = False

        ' message box, Flash beendet

        msg = Texts.FlashEndText
        caption = Texts.FlashEndCaption

        buttons = MessageBoxButtons.OK

        MessageBox.Show(Me, msg, caption, buttons, _
                        MessageBoxIcon.Information, _
                        MessageBoxDefaultButton.Button1)

        ' Ereignis auslösen
        RaiseEvent FlashenBeendet(New Object, New EventArgs)

    End Function

#Region " Export XML "

    ''' <summary>
    ''' When "now" is selected, the end time and date are moved to the current moment. The timer
    ''' interval is also set again from the seconds field, using the same × 1000 conversion as on
    ''' load.
    ''' </summary>
    Private Sub xml_UpdatePage()
        ' Start Zeit
        If xml_NowEnable.Checked Then
            xml_EndTimeSelect.Text = DateTime.Now.ToString("HH:mm:ss")
            xml_EndDateSelect.Value = DateTime.Now
        End If

        'Interval updaten
        XmlWriteTimer.Interval = xml_ExportTime.ValueInt * 1000
    End Sub
    ''' <summary>
    ''' Each tick exports the current device data to the chosen XML path, but only while export is
    ''' enabled. The tick rate comes from xml_ExportTime.
    ''' </summary>
    Private Sub XmlWriteTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles XmlWriteTimer.Tick
        If xml_ExportEnable.Checked Then
            frm_Main.DataBase.TubemeterWriteXmlDataset(Cd_Devicedata.DeviceID, Cd_TubemeterData, xml_ExportFilePath.Text)
        End If
    End Sub
    ''' <summary>
    ''' Applies a new export period as soon as editing ends, without waiting for the settings to be
    ''' reloaded.
    ''' </summary>
    Private Sub xml_ExportTime_TextEditEnd(ByVal sender As Object, ByVal e As EventArgs) Handles xml_ExportTime.TextEditEnd
        XmlWriteTimer.Interval = xml_ExportTime.ValueInt * 1000
    End Sub
    ''' <summary>
    ''' Only fills in the path field; nothing is written until the next XmlWriteTimer tick.
    ''' </summary>
    Private Sub xml_ExportSelectFile_Click(ByVal sender As Object, ByVal e As EventArgs) Handles xml_ExportSelectFile.Click
        Dim SaveFileDialog1 As New Windows.Forms.SaveFileDialog

        ' Set filters for file type
        SaveFileDialog1.Filter = "XML files (*.xml)|*.xml"
        SaveFileDialog1.FilterIndex = 1
        SaveFileDialog1.RestoreDirectory = True

        If SaveFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            xml_ExportFilePath.Text = SaveFileDialog1.FileName
        End If
    End Sub

#End Region

End Class
