Imports System.IO
Imports System.Array
Imports norvoza.HexConvert
Imports myTranslationClasses.multiswitch_Rev141
Imports System.Security.Cryptography

Partial Public Class frm_multiswitch_Rev141
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Decrypts a firmware file, checks its SHA-512 hash, asks the user to confirm, and checks that
  ''' the file fits the device. It then writes the device's own identity fields into the image and
  ''' sends part of the image to the device in 64-byte blocks. Every exit returns False, including
  ''' the successful one; the end of a flash is signalled by raising FlashenBeendet.
  ''' </summary>
  Private Function Flash(ByRef AFDFilename As String, ByRef LanguageID As Integer, ByRef Data As myTranslationClasses.multiswitch_Rev141) As Boolean

    ' Sandbox öfffnen... und sehen was wir damit machen....
    ' Nach dem ÖFFNEN der Datei Directory auslesen...!
    Dim DLN_Firmware(65535) As Byte
    Dim ASCII_Firmware(65536) As Char
    Dim Progress As Integer

    Dim FileStreamReader As StreamReader
    Dim FileBinaryReader As BinaryReader
    Dim Offset As Integer
    Dim Counter As Integer
    Dim fileData() As Byte
    Dim bytIV(15) As Byte
    Dim bytKey(31) As Byte
    Dim HashCodeFile() As Byte
    Dim HashCodeVerschluesselt(64) As Byte
    Dim CryptAlgorithmus As SymmetricAlgorithm
    Dim Entschluesselter As ICryptoTransform
    Dim FlashPic As frm_flashPoupup = New frm_flashPoupup

    Progress = 0

    ' Passing False turns off encoding detection. The BinaryReader works on the raw BaseStream, so
    ' the bytes are read exactly as they are stored in the file.
    FileStreamReader = New StreamReader(AFDFilename, False)
    FileBinaryReader = New BinaryReader(FileStreamReader.BaseStream)

    ' The file is read as 65,552 bytes of ciphertext, then a 16-byte IV, a 32-byte key and a
    ' 64-byte hash, in that order. A short file makes ReadBytes return fewer bytes.
    fileData = FileBinaryReader.ReadBytes(65536 + 16)
    bytIV = FileBinaryReader.ReadBytes(16)
    bytKey = FileBinaryReader.ReadBytes(32)
    HashCodeVerschluesselt = FileBinaryReader.ReadBytes(64)

    ' Closing the BinaryReader also closes the stream under it, so the file is released before
    ' decryption starts.
    FileBinaryReader.Close()

    CryptAlgorithmus = SymmetricAlgorithm.Create
    ' A KeySize of 256 bits matches the 32-byte key read from the file. The key and IV are then
    ' passed to CreateDecryptor explicitly.
    CryptAlgorithmus.KeySize = 256



    Entschluesselter = CryptAlgorithmus.CreateDecryptor(bytKey, bytIV)


    ' With the default padding, the decryptor holds back the final 16-byte block. So 65,552 input
    ' bytes give 65,536 output bytes, which exactly fills DLN_Firmware (0 to 65535).
    Entschluesselter.TransformBlock(fileData, 0, 65536 + 16, DLN_Firmware, 0)

    'Hashcode von Datei erstellen und prüfen ob richtig entschlüssler! und file geöffnet wurde. (Stimmt Hasvode?)
    Dim HashCodeEntschluesselteDatei As SHA512Managed = New SHA512Managed

    ' The hash covers the whole decrypted image, including the header fields read below.
    HashCodeEntschluesselteDatei.ComputeHash(DLN_Firmware)
    HashCodeFile = HashCodeEntschluesselteDatei.Hash

    ' A length mismatch already marks the hash bad. The loop then compares every byte and has no
    ' early exit.
    Dim HashCodeOK As Boolean = (HashCodeVerschluesselt.Length = HashCodeFile.Length)
    For Counter = 0 To HashCodeVerschluesselt.Length - 1
      If HashCodeVerschluesselt(Counter) <> HashCodeFile(Counter) Then
        HashCodeOK = False
      End If
    Next Counter


    ' Header layout, in 16-bit fields: OS min/max at 0 and 2, firmware min/max at 4 and 6,
    ' hardware min/max at 8 and 10, new firmware at 12. A single version character is at 14, so
    ' VendorID and ProductID fall on odd offsets 15 and 17.
    Dim OS_Valid_Min As Integer = GetInt16(DLN_Firmware, 0)
    Dim OS_Valid_Max As Integer = GetInt16(DLN_Firmware, 2)

    Dim Firmware_Valid_Min As Integer = GetInt16(DLN_Firmware, 4)
    Dim Firmware_Valid_Max As Integer = GetInt16(DLN_Firmware, 6)

    Dim Hardware_Valid_Min As Integer = GetInt16(DLN_Firmware, 8)
    Dim Hardware_Valid_Max As Integer = GetInt16(DLN_Firmware, 10)

    Dim NewFirmware As Integer = GetInt16(DLN_Firmware, 12)
    Dim Version_Char As Char = Chr(DLN_Firmware(14))
    Dim VendorID As Integer = GetInt16(DLN_Firmware, 15)
    Dim ProductID As Integer = GetInt16(DLN_Firmware, 17)

    Dim StrValid As String
    ' On a hash mismatch the function leaves here with its default return of False, before any
    ' message box.
    If HashCodeOK = True Then
      StrValid = Texts.Valid
    Else
      StrValid = Texts.InValid
      Exit Function
    End If

    Dim Message As String

    Message = Texts.FlashText & ControlChars.Lf & ControlChars.Lf
    Message &= Texts.Signatur & " " & StrValid & ControlChars.Lf & Texts.FirmwareForDevice & " Vendor ID " & VendorID.ToString & "  Product ID " & ProductID.ToString & ControlChars.Lf
    ' Versions are stored times 100 and shown with two decimals; for example, a raw 141 shows as
    ' "1.41".
    Message &= Texts.ValidOs & " " & (CDbl(OS_Valid_Min) / 100).ToString("F2") & " - " & (CDbl(OS_Valid_Max) / 100).ToString("F2") & ControlChars.Lf
    Message &= Texts.ValidHw & " " & (CDbl(Hardware_Valid_Min) / 100).ToString("F2") & " - " & (CDbl(Hardware_Valid_Max) / 100).ToString("F2") & ControlChars.Lf
    Message &= Texts.NewFirmware & " " & (CDbl(NewFirmware) / 100).ToString("F2") & Version_Char.ToString

    Dim Caption As String
    Dim result As DialogResult
    Dim ButtonTyp As MessageBoxButtons

    Caption = Texts.FlashCaption
    ButtonTyp = MessageBoxButtons.OKCancel
    ' Cancel ends the flash before any compatibility check or device write.
    result = MessageBox.Show(Me, Message, Caption, ButtonTyp, System.Windows.Forms.MessageBoxIcon.Question, System.Windows.Forms.MessageBoxDefaultButton.Button1)
    If result = System.Windows.Forms.DialogResult.Cancel Then
      Return False
    End If

    ' The OS range is inclusive at both ends and compares raw values. For example, with min 100
    ' and max 141, an OS_Version of 141 passes.
    If (Data.OS_Version >= OS_Valid_Min And Data.OS_Version <= OS_Valid_Max) = False Then

      Dim text As String = Texts.OsNotValid & ControlChars.Lf & Texts.OsFound & " " & Data.OS_Version.ToString() & ControlChars.Lf & Texts.OsValidWith & " " & (CDbl(OS_Valid_Min) / 100).ToString("F2") & " - " & (CDbl(OS_Valid_Max) / 100).ToString("F2")

      MessageBox.Show(text)
      Return False
    End If

    ' The firmware range includes the minimum but excludes the maximum. For example, with min 10
    ' and max 20, revision 20 is rejected. This message shows the raw numbers, not divided by 100.
    If (Data.FirmwareRevision >= Firmware_Valid_Min And Data.FirmwareRevision < Firmware_Valid_Max) = False Then
      Dim text As String
      text = Texts.FirmwareNotValid & ControlChars.Lf & Texts.FirmwareFound & Data.FirmwareRevision.ToString() & ControlChars.Lf & Texts.FirmwareValidWith & " " & Firmware_Valid_Min.ToString() & "-" & Firmware_Valid_Max.ToString()
      MessageBox.Show(text)
      Return False
    End If

    ' The hardware range is inclusive at both ends, like the OS range.
    If (Data.HardwareRevision >= Hardware_Valid_Min And Data.HardwareRevision <= Hardware_Valid_Max) = False Then
      Dim text As String
      text = Texts.HardwareNotValid & ControlChars.Lf & Texts.HardwareFound & " " & Data.HardwareRevision.ToString() & ControlChars.Lf & Texts.HardwareValidWith & " " & (CDbl(Hardware_Valid_Min) / 100).ToString("F2") & " - " & (CDbl(Hardware_Valid_Max) / 100).ToString("F2")
      MessageBox.Show(text)
      Return False
    End If


    Dim mDev As MyUSB.myDeviceStruct
    ' The connected device entry is taken from the HID device list at the form's current device
    ' index.
    mDev = Cd_HIDControl.DeviceArray(Cd_HIDDeviceIndex)

    ' Both IDs must match the file header; either one differing aborts the flash.
    If mDev.DeviceVID <> VendorID Or mDev.DevicePID <> ProductID Then
      MessageBox.Show(Texts.DeviceIncompatible)
      Return False
    End If


    Dim MyBuffer(1) As Byte

    ' These offsets (59888 to 59899 decimal) lie inside the last 64-byte block that the loop below
    ' sends, so the patched values reach the device.
    Dim PID_OffsetLo As Integer = &HE9F0
    Dim PID_OffsetHi As Integer = &HE9F2

    Dim VerisonID_OffsetLo As Integer = &HE9F4

    Dim SerialLw_OffsetLo As Integer = &HE9F6

    Dim FlashCounter_OffsetLo As Integer = &HE9F8
    Dim ProductionMonth_Offset As Integer = &HE9FA
    Dim ProductionYear_Offset As Integer = &HE9FB

    ' The device's OS version goes into the two bytes at &HE9F0, and its hardware revision goes
    ' into the two bytes at &HE9F4.
    IntToBytes(Data.OS_Version, MyBuffer)                       ' OS Version vom Gerät
    DLN_Firmware(PID_OffsetLo) = MyBuffer(0)                      ' Low Byte
    DLN_Firmware(PID_OffsetLo + 1) = MyBuffer(1)                  ' High Byte

    IntToBytes(Data.HardwareRevision, MyBuffer)                 ' HardwareRevision vom Gerät
    DLN_Firmware(VerisonID_OffsetLo) = MyBuffer(0)                ' Low Byte
    DLN_Firmware(VerisonID_OffsetLo + 1) = MyBuffer(1)            ' High Byte

    IntToBytes(Data.Serialnumber, MyBuffer)                     ' Seriennummer vom Gerät
    DLN_Firmware(SerialLw_OffsetLo) = MyBuffer(0)                 ' Low Byte
    DLN_Firmware(SerialLw_OffsetLo + 1) = MyBuffer(1)             ' High Byte

    ' The stored flash counter is the device's current count plus one; for example, 4 becomes 5.
    IntToBytes(Data.Flashcounter + 1, MyBuffer)                 ' Flashcounter vom Gerät
    DLN_Firmware(FlashCounter_OffsetLo) = MyBuffer(0)             ' Low Byte
    DLN_Firmware(FlashCounter_OffsetLo + 1) = MyBuffer(1)         ' High Byte

    ' Production month and year each take a single byte and are copied without conversion.
    DLN_Firmware(ProductionMonth_Offset) = Data.ProductionMonth
    DLN_Firmware(ProductionYear_Offset) = Data.ProductionYear


    ' Both timers are stopped so that periodic reads and logging don't send transfers between the
    ' flash blocks.
    Me.LogTimer.Enabled = False
    Me.ReadTimer.Enabled = False

    FlashPic.Activate()
    ' Visible is set directly because the popup is shown from inside this method.
    FlashPic.Visible = True 'Anzeigen von aufserhalb nicht funktionsfähig

    ' A fixed byte sequence is placed in Flash_Data before the first ProductionData transfer,
    ' which sends it to the device.
    Data.Flash_Data = ""
    Data.Flash_Data &= "V"
    Data.Flash_Data &= "i"
    Data.Flash_Data &= "#"
    Data.Flash_Data &= Chr(&HAE)
    Data.Flash_Data &= Chr(&HE3)
    Data.Flash_Data &= "l"
    Data.Flash_Data &= Chr(&H19)
    Data.Flash_Data &= Chr(&H99)
    Data.Flash_Data &= Chr(&H14)
    Data.Flash_Data &= Chr(&HAA)
    Data.Flash_Data &= Chr(&HCC)
    Data.Flash_Data &= Chr(&HFA)
    Data.Flash_Data &= "!"
    Data.Flash_Data &= Chr(&HB4)
    Data.Flash_Data &= "7"
    Data.Flash_Data &= "#"

    ' If this first transfer fails, the popup closes and the timers stay disabled.
    If Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.ProductionData)) = False Then
      MessageBox.Show("Flash Fehler beim schreiben !")
      FlashPic.Close()
      Return False
    End If

    ' There is a one-second pause after the start transfer, before the first data block.
    Threading.Thread.Sleep(1000)

    Dim FileOffset As Integer

    ' The loop runs from 56320 up to 59903 in steps of 64: 56 blocks starting at 56320, 56384, and
    ' so on up to 59840. That is 3,584 bytes in total.
    Const DeviceOffset As Integer = &HDC00
    Const LenData As Integer = 3583

    For FileOffset = DeviceOffset To DeviceOffset + LenData Step 64

      Data.Flash_Adress = FileOffset

      ' prozentuale Ausgabe
      Progress = CInt(((Data.Flash_Adress - DeviceOffset) / LenData) * 100)
      ' Progress is measured against LenData. For example, the last block gives (59840 - 56320) /
      ' 3583 * 100 = 98.2, rounded to 98, so the bar never reaches 100.
      FlashPic.FlashBar.Value = Progress
      FlashPic.Fortschritt.Text = Progress.ToString() & " %"
      Refresh()
      FlashPic.Refresh()
      FlashPic.BringToFront()
      FlashPic.Focus()

      ' There is a 50 ms pause before each block is built and sent.
      Threading.Thread.Sleep(50)
      Data.Flash_Data = ""
      Dim DataBlockReadBack(63) As Byte
      For Offset = 0 To 63
        ' Each image byte becomes one character of Flash_Data. Xor 0 leaves the value unchanged.
        Data.Flash_Data &= Chr(DLN_Firmware(Data.Flash_Adress + Offset) Xor 0)
        DataBlockReadBack(Offset) = DLN_Firmware((Data.Flash_Adress + Offset))
      Next Offset

      ' A failed block write shows a message and is retried once with the same block. A second
      ' failure closes the popup and returns False, and the timers stay disabled.
      If Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.ProductionData)) = False Then
        MessageBox.Show("Write error!")
        If Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.ProductionData)) = False Then
          FlashPic.Close()
          Return False
        End If
      End If

    Next FileOffset

    ' The popup is hidden, closed and disposed once all blocks have been sent.
    FlashPic.Visible = False
    FlashPic.Close()
    FlashPic.Dispose()

    Threading.Thread.Sleep(100)
    ' The final FlashCorectFirmware transfer goes out after a 100 ms pause, and its result is not
    ' checked.
    Cd_HIDControl.WriteToDevice(Cd_HIDDeviceIndex, Data.CreateStringFromStructure(myTranslationClasses.multiswitch_Rev141.TransferTypeRegister.FlashCorectFirmware))

    ' The timers are left disabled after a successful flash as well.
    Me.ReadTimer.Enabled = False
    Me.LogTimer.Enabled = False
    '# Message ausgabe das Programm erfolgreich geflasht wurde!
    Caption = Texts.FlashEndCaption

    ButtonTyp = MessageBoxButtons.OK
    ' The success message is modal, so FlashenBeendet is raised only after the user dismisses it.
    MessageBox.Show(Me, Texts.FlashEndText, Caption, ButtonTyp, System.Windows.Forms.MessageBoxIcon.Information, System.Windows.Forms.MessageBoxDefaultButton.Button1)

    'Event auslösen bzw Scanen starten   
    '### EVENT Aufrufen ###
    RaiseEvent FlashenBeendet(New Object(), New EventArgs)

    ' False is returned here as on the failure paths; callers learn of completion through
    ' FlashenBeendet.
    Return False
  End Function


  ''' <summary>
  ''' Copies the eight LED PWM values into their edit boxes, then sets the eight output check boxes
  ''' from one of two sources chosen by jumper J3.
  ''' </summary>
  Private Sub led_UpdatatePage(ByVal Data As myTranslationClasses.multiswitch_Rev141)
    led_Pwm1.ValueInt = CType(Data.LedPwm(1), Integer)
    led_Pwm2.ValueInt = CType(Data.LedPwm(2), Integer)
    led_Pwm3.ValueInt = CType(Data.LedPwm(3), Integer)
    led_Pwm4.ValueInt = CType(Data.LedPwm(4), Integer)
    led_Pwm5.ValueInt = CType(Data.LedPwm(5), Integer)
    led_Pwm6.ValueInt = CType(Data.LedPwm(6), Integer)
    led_Pwm7.ValueInt = CType(Data.LedPwm(7), Integer)
    led_Pwm8.ValueInt = CType(Data.LedPwm(8), Integer)

    ' With J3 clear, output n follows bit n-1 of LEDStatus; for example, output 5 tests &H10. With
    ' J3 set, an output counts as on when its PWM value is above zero.
    If GetBit(CType(Data.JumperSettings, Byte), JumperSettingsRegister.J3) = False Then
      led_Out1.Checked = GetBit(CType(Data.LEDStatus, Integer), &H1)
      led_Out2.Checked = GetBit(CType(Data.LEDStatus, Integer), &H2)
      led_Out3.Checked = GetBit(CType(Data.LEDStatus, Integer), &H4)
      led_Out4.Checked = GetBit(CType(Data.LEDStatus, Integer), &H8)
      led_Out5.Checked = GetBit(CType(Data.LEDStatus, Integer), &H10)
      led_Out6.Checked = GetBit(CType(Data.LEDStatus, Integer), &H20)
      led_Out7.Checked = GetBit(CType(Data.LEDStatus, Integer), &H40)
      led_Out8.Checked = GetBit(CType(Data.LEDStatus, Integer), &H80)
    Else
      led_Out1.Checked = GetPwmBitStatus(Data.LedPwm(1))
      led_Out2.Checked = GetPwmBitStatus(Data.LedPwm(2))
      led_Out3.Checked = GetPwmBitStatus(Data.LedPwm(3))
      led_Out4.Checked = GetPwmBitStatus(Data.LedPwm(4))
      led_Out5.Checked = GetPwmBitStatus(Data.LedPwm(5))
      led_Out6.Checked = GetPwmBitStatus(Data.LedPwm(6))
      led_Out7.Checked = GetPwmBitStatus(Data.LedPwm(7))
      led_Out8.Checked = GetPwmBitStatus(Data.LedPwm(8))
    End If
  End Sub
  ''' <summary>
  ''' A checked button sets the PWM byte to &amp;H1A (26) and an unchecked one sets it to 0. The PWM
  ''' byte is ByRef, so the caller's array element is changed in place.
  ''' </summary>
  Private Sub SetPwm(ByRef PwmData As Byte, ByVal State As MivoTix.BitButton)
    If State.Checked = True Then
      PwmData = &H1A
    Else
      PwmData = 0
    End If
  End Sub

  ''' <summary>
  ''' Any nonzero PWM value counts as on; for example, 1 gives True and 0 gives False.
  ''' </summary>
  Private Function GetPwmBitStatus(ByVal PwmValue As Byte) As Boolean
    If PwmValue > 0 Then
      Return True
    Else
      Return False
    End If
  End Function

  ''' <summary>
  ''' The edit value is narrowed to a Byte and stored in the shared data, and then the whole
  ''' structure is sent with the Pwm_Status transfer type.
  ''' </summary>
  Private Sub led_Pwm1_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm1.TextEditEnd
    Cd_MultiswitchData.LedPwm(1) = CType(led_Pwm1.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm2_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm2.TextEditEnd
    Cd_MultiswitchData.LedPwm(2) = CType(led_Pwm2.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm3_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm3.TextEditEnd
    Cd_MultiswitchData.LedPwm(3) = CType(led_Pwm3.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm4_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm4.TextEditEnd
    Cd_MultiswitchData.LedPwm(4) = CType(led_Pwm4.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm5_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm5.TextEditEnd
    Cd_MultiswitchData.LedPwm(5) = CType(led_Pwm5.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm6_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm6.TextEditEnd
    Cd_MultiswitchData.LedPwm(6) = CType(led_Pwm6.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm7_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm7.TextEditEnd
    Cd_MultiswitchData.LedPwm(7) = CType(led_Pwm7.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Pwm8_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Pwm8.TextEditEnd
    Cd_MultiswitchData.LedPwm(8) = CType(led_Pwm8.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub

  ''' <summary>
  ''' The PWM byte and the status bit are both updated before the write, so the device receives a
  ''' consistent pair for the output.
  ''' </summary>
  Private Sub led_Out1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out1.Click
    SetPwm(Cd_MultiswitchData.LedPwm(1), led_Out1)
    SetBit(Cd_MultiswitchData.LEDStatus, &H1, led_Out1.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out2.Click
    SetPwm(Cd_MultiswitchData.LedPwm(2), led_Out2)
    SetBit(Cd_MultiswitchData.LEDStatus, &H2, led_Out2.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out3.Click
    SetPwm(Cd_MultiswitchData.LedPwm(3), led_Out3)
    SetBit(Cd_MultiswitchData.LEDStatus, &H4, led_Out3.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out4.Click
    SetPwm(Cd_MultiswitchData.LedPwm(4), led_Out4)
    SetBit(Cd_MultiswitchData.LEDStatus, &H8, led_Out4.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out5.Click
    SetPwm(Cd_MultiswitchData.LedPwm(5), led_Out5)
    SetBit(Cd_MultiswitchData.LEDStatus, &H10, led_Out5.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out6.Click
    SetPwm(Cd_MultiswitchData.LedPwm(6), led_Out6)
    SetBit(Cd_MultiswitchData.LEDStatus, &H20, led_Out6.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out7_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out7.Click
    SetPwm(Cd_MultiswitchData.LedPwm(7), led_Out7)
    SetBit(Cd_MultiswitchData.LEDStatus, &H40, led_Out7.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub led_Out8_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles led_Out8.Click
    SetPwm(Cd_MultiswitchData.LedPwm(8), led_Out8)
    SetBit(Cd_MultiswitchData.LEDStatus, &H80, led_Out8.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub

  ''' <summary>
  ''' Works like the LED page, but uses AmpPwm and AMPStatus; jumper J3 again chooses between status
  ''' bits and PWM values above zero.
  ''' </summary>
  Private Sub amp_UpdatatePage(ByVal Data As myTranslationClasses.multiswitch_Rev141)
    amp_Pwm1.ValueInt = CType(Data.AmpPwm(1), Integer)
    amp_Pwm2.ValueInt = CType(Data.AmpPwm(2), Integer)
    amp_Pwm3.ValueInt = CType(Data.AmpPwm(3), Integer)
    amp_Pwm4.ValueInt = CType(Data.AmpPwm(4), Integer)
    amp_Pwm5.ValueInt = CType(Data.AmpPwm(5), Integer)
    amp_Pwm6.ValueInt = CType(Data.AmpPwm(6), Integer)
    amp_Pwm7.ValueInt = CType(Data.AmpPwm(7), Integer)
    amp_Pwm8.ValueInt = CType(Data.AmpPwm(8), Integer)

    If GetBit(CType(Data.JumperSettings, Byte), JumperSettingsRegister.J3) = False Then
      amp_Out1.Checked = GetBit(CType(Data.AMPStatus, Integer), &H1)
      amp_Out2.Checked = GetBit(CType(Data.AMPStatus, Integer), &H2)
      amp_Out3.Checked = GetBit(CType(Data.AMPStatus, Integer), &H4)
      amp_Out4.Checked = GetBit(CType(Data.AMPStatus, Integer), &H8)
      amp_Out5.Checked = GetBit(CType(Data.AMPStatus, Integer), &H10)
      amp_Out6.Checked = GetBit(CType(Data.AMPStatus, Integer), &H20)
      amp_Out7.Checked = GetBit(CType(Data.AMPStatus, Integer), &H40)
      amp_Out8.Checked = GetBit(CType(Data.AMPStatus, Integer), &H80)
    Else
      amp_Out1.Checked = GetPwmBitStatus(Data.AmpPwm(1))
      amp_Out2.Checked = GetPwmBitStatus(Data.AmpPwm(2))
      amp_Out3.Checked = GetPwmBitStatus(Data.AmpPwm(3))
      amp_Out4.Checked = GetPwmBitStatus(Data.AmpPwm(4))
      amp_Out5.Checked = GetPwmBitStatus(Data.AmpPwm(5))
      amp_Out6.Checked = GetPwmBitStatus(Data.AmpPwm(6))
      amp_Out7.Checked = GetPwmBitStatus(Data.AmpPwm(7))
      amp_Out8.Checked = GetPwmBitStatus(Data.AmpPwm(8))
    End If
  End Sub

  ''' <summary>
  ''' Stores amp channel 1's PWM value as a Byte in the shared data and sends the structure with the
  ''' Pwm_Status transfer type.
  ''' </summary>
  Private Sub amp_Pwm1_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm1.TextEditEnd
    Cd_MultiswitchData.AmpPwm(1) = CType(amp_Pwm1.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm2_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm2.TextEditEnd
    Cd_MultiswitchData.AmpPwm(2) = CType(amp_Pwm2.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm3_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm3.TextEditEnd
    Cd_MultiswitchData.AmpPwm(3) = CType(amp_Pwm3.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm4_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm4.TextEditEnd
    Cd_MultiswitchData.AmpPwm(4) = CType(amp_Pwm4.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm5_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm5.TextEditEnd
    Cd_MultiswitchData.AmpPwm(5) = CType(amp_Pwm5.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm6_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm6.TextEditEnd
    Cd_MultiswitchData.AmpPwm(6) = CType(amp_Pwm6.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm7_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm7.TextEditEnd
    Cd_MultiswitchData.AmpPwm(7) = CType(amp_Pwm7.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Pwm8_TextEditEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Pwm8.TextEditEnd
    Cd_MultiswitchData.AmpPwm(8) = CType(amp_Pwm8.ValueInt, Byte)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub

  ''' <summary>
  ''' Amp output n uses bit n-1 of AMPStatus, so output 1 is &amp;H1 and output 6 is &amp;H20. The
  ''' PWM byte is set first, then the bit, then both are sent.
  ''' </summary>
  Private Sub amp_Out1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Out1.Click
    SetPwm(Cd_MultiswitchData.AmpPwm(1), amp_Out1)
    SetBit(Cd_MultiswitchData.AMPStatus, &H1, amp_Out1.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Out2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Out2.Click
    SetPwm(Cd_MultiswitchData.AmpPwm(2), amp_Out2)
    SetBit(Cd_MultiswitchData.AMPStatus, &H2, amp_Out2.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Out3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Out3.Click
    SetPwm(Cd_MultiswitchData.AmpPwm(3), amp_Out3)
    SetBit(Cd_MultiswitchData.AMPStatus, &H4, amp_Out3.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Out4_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Out4.Click
    SetPwm(Cd_MultiswitchData.AmpPwm(4), amp_Out4)
    SetBit(Cd_MultiswitchData.AMPStatus, &H8, amp_Out4.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Out5_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Out5.Click
    SetPwm(Cd_MultiswitchData.AmpPwm(5), amp_Out5)
    SetBit(Cd_MultiswitchData.AMPStatus, &H10, amp_Out5.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub
  Private Sub amp_Out6_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles amp_Out6.Click
    SetPwm(Cd_MultiswitchData.AmpPwm(6), amp_Out6)
    SetBit(Cd_MultiswitchData.AMPStatus, &H20, amp_Out6.Checked)
    WriteToDevice(Cd_MultiswitchData, TransferTypeRegister.Pwm_Status)
  End Sub


End Class
