Public Class TranslationFunctions

#Region "Bit manipulation"
''' <summary>
''' Bit n equals 2 ^ n, as Double so Bit31 fits; arithmetic with them runs in floating point and
''' is converted back on assignment.
''' </summary>
Public Const Bit0 As Double = 1
    Public Const Bit1 As Double = 2
    Public Const Bit2 As Double = 4
    Public Const Bit3 As Double = 8
    Public Const Bit4 As Double = 16
    Public Const Bit5 As Double = 32
    Public Const Bit6 As Double = 64
    Public Const Bit7 As Double = 128
    Public Const Bit8 As Double = 256
    Public Const Bit9 As Double = 512
    Public Const Bit10 As Double = 1024
    Public Const Bit11 As Double = 2048
    Public Const Bit12 As Double = 4096
    Public Const Bit13 As Double = 8192
    Public Const Bit14 As Double = 16384
    Public Const Bit15 As Double = 32768
    Public Const Bit16 As Double = 65536
    Public Const Bit17 As Double = 131072
    Public Const Bit18 As Double = 262144
    Public Const Bit19 As Double = 524288
    Public Const Bit20 As Double = 1048576
    Public Const Bit21 As Double = 2097152
    Public Const Bit22 As Double = 4194304
    Public Const Bit23 As Double = 8388608
    Public Const Bit24 As Double = 16777216
    Public Const Bit25 As Double = 33554432
    Public Const Bit26 As Double = 67108864
    Public Const Bit27 As Double = 134217728
    Public Const Bit28 As Double = 268435456
    Public Const Bit29 As Double = 536870912
    Public Const Bit30 As Double = 1073741824
    Public Const Bit31 As Double = 2147483648

#End Region

#Region "Get and add data to string"

    Public Shared Function BitValue(ByVal BitNr As Integer) As Long
        BitValue = 2 ^ BitNr
    End Function

#Region "Text handling"
    'Get a text string out of rawdata
    Public Shared Function GetTextString(ByVal RawData As String, ByRef PositionCounter As Integer, ByVal Length As Integer) As String
        ' Reverses the substitutions of AddTextString and advances by Length; returns Nothing,
        ' counter unchanged, if fewer than Length characters remain.
        Dim MyChar As String
        Dim MyNumber As Integer
        Dim Counter As Integer

        If (PositionCounter + Length <= RawData.Length) Then
            'convert the text char by char
            For Counter = 1 To Length


                'extract the char to be converted
                MyChar = RawData.Substring(PositionCounter, 1)

                'If it is empty, e.g. because the receiver converted it already to a string, we cant convert it any more
                If MyChar = "" Then MyChar = Chr(0)

                'Gewandelt werden alle Zeichen mit ASCII-Code < 128, größere zeichen sind UTF-8 codiert
                'All chars < 128 dont need a change, higher chars are UTF-8 encoded and will be decoded again
                'Grund: Der 232er eBox sendet die Flash-Daten falsch, eine Konversion dort liefert leider kein Ergebnis, Umlaute werden von der eBox nicht im richtigen Code übergeben

                MyNumber = Asc(MyChar)
                ' Chr(0) padding written by AddTextString comes back as spaces, so a short
                ' text reads back with trailing blanks.
                If MyNumber = 0 Then    'Leerzeichen
                    MyChar = " "
                ElseIf MyNumber = 245 Then  'õ -> ü
                    MyChar = Chr(252)
                ElseIf MyNumber = 225 Then  'á -> ä
                    MyChar = Chr(228)
                ElseIf MyNumber = 239 Then  'ï -> ö
                    MyChar = Chr(246)
                ElseIf MyNumber = 226 Then  'â -> ß
                    MyChar = Chr(223)
                ElseIf MyNumber = 228 Then  'ä -> µ
                    ' Code 228 on the wire always reads as µ; an ä is sent as 225.
                    MyChar = Chr(181)
                End If
                GetTextString &= MyChar
                PositionCounter = PositionCounter + 1
            Next
            Return GetTextString
        End If
    End Function

    'Wandeln aller nicht unterstützen Text-zeichen
    Public Shared Sub AddTextString(ByVal myString As String, ByVal Length As Integer, ByRef RawData As String)
        ' Always writes exactly Length characters, padding with Chr(0) or cutting. Upper-case
        ' umlauts read back lower-case, and the accented letters mapped to ASCII stay plain.
        Dim MyChar As String
        Dim Counter As Integer

        Try
            'convert the text char by char
            For Counter = 0 To Length - 1
                'Do not add more letters the the defined length
                If Counter > Len(myString) - 1 Then
                    MyChar = Chr(0)
                Else
                    'extract the char to be converted
                    MyChar = myString.Substring(Counter, 1)


                    'Not all chars can be decoded properly by the ebox, so we have to convert them by our own
                    Select Case Asc(MyChar)
                        Case 220, 252   'Ü ü -> õ
                            MyChar = Chr(245)
                        Case 192, 193, 196  'Ä
                            MyChar = Chr(225)
                        ' Ä and ä both go to 225, which GetTextString returns as ä.
                        Case 228    'ä
                            MyChar = Chr(225)
                        Case 200, 201, 202  'E, grave
                            MyChar = "E"
                        Case 236, 237   'i, grave
                            MyChar = "i"
                        Case 204, 205   'I, grave
                            MyChar = "I"
                        Case 214, 246   'Ö ö
                            MyChar = Chr(239)
                        Case 242, 243   'o, grave
                            MyChar = "o"
                        Case 223    'ß
                            MyChar = Chr(226)
                        Case 232, 233   'e
                            MyChar = "e"
                        Case 181
                            MyChar = Chr(228)
                    End Select

                End If
                RawData &= MyChar
            Next
        Catch ex As Exception
            HandleException("AddTextString", ex)
        End Try

    End Sub
#End Region

#Region "Bytes"
    '8bit simple Functions: GetByte/AddByte
    Public Shared Function GetByte(ByVal RawData As String, ByRef PositionCounter As Integer) As Byte
        ' Advances by 1; past the end it returns 0 without advancing, so a short string yields
        ' zeros for every later field.
        Dim enc As System.Text.Encoding
        Dim Rawdatabuff(10) As Byte

        If (PositionCounter < RawData.Length) Then
            ' Always code page 1252, while Chr in AddByte converts through the system ANSI
            ' code page; the two agree only where that is 1252.
            enc = System.Text.Encoding.GetEncoding(1252)
            enc.GetBytes(RawData, PositionCounter, 1, Rawdatabuff, 0)
            GetByte = Rawdatabuff(0)
            PositionCounter = PositionCounter + 1
            Return GetByte
        End If

    End Function
    Public Shared Sub AddByte(ByVal myByte As Byte, ByRef RawData As String)
        Try
            RawData &= Chr(myByte)
        Catch ex As Exception
            HandleException("AddByte", ex)
        End Try
    End Sub
#End Region

#Region "Integer"
    '16bit simple Functions: GetINT/AddINT, MSB -> LSB
    Public Shared Function GetInteger(ByVal RawData As String, ByRef PositionCounter As Integer) As Integer
        ' High byte first: 1 and 44 give 300. Past the end it returns 0 without advancing.
        Dim enc As System.Text.Encoding
        Dim Rawdatabuff(2) As Byte

        ' With one character left this check passes, GetBytes throws, and the catch returns 0
        ' without advancing.
        If (PositionCounter + 1 <= RawData.Length) Then
            Try
                enc = System.Text.Encoding.GetEncoding(1252)
                enc.GetBytes(RawData, PositionCounter, 2, Rawdatabuff, 0)
                GetInteger = Rawdatabuff(0) * 256 + Rawdatabuff(1)
                PositionCounter = PositionCounter + 2
            Catch ex As Exception
                GetInteger = Nothing
            End Try
            Return GetInteger
        End If
    End Function
    ''' <summary>
    ''' High byte first: 300 becomes Chr(1) &amp; Chr(44); values must lie in 0..65535.
    ''' </summary>
    Public Shared Sub AddInteger(ByVal myInteger As Integer, ByRef RawData As String)
        Dim MSB As Integer
        Dim LSB As Integer


        Try
            MSB = myInteger \ 256L
            LSB = myInteger - (MSB * Bit8)
            RawData &= Chr(MSB)
            RawData &= Chr(LSB)
        Catch ex As Exception
            HandleException("AddInteger", ex)
        End Try
    End Sub
#End Region

#Region "Long"
    '32bit simple functions: GetLong/AddLong, MSB -> LSB
    Public Shared Function GetLong(ByVal RawData As String, ByRef PositionCounter As Integer) As Long
        ' Four bytes high first: 0, 1, 0, 2 give 65538. With no length check, fewer than four
        ' remaining characters make GetBytes throw to the caller.
        Dim enc As System.Text.Encoding
        Dim Rawdatabuff(4) As Byte

        enc = System.Text.Encoding.GetEncoding(1252)
        enc.GetBytes(RawData, PositionCounter, 4, Rawdatabuff, 0)
        GetLong = Rawdatabuff(0) * Bit24 + Rawdatabuff(1) * Bit16 + Rawdatabuff(2) * Bit8 + Rawdatabuff(3)
        PositionCounter = PositionCounter + 4
    End Function
    ''' <summary>
    ''' 65538 splits into 0, 1, 0, 2; values must lie in 0..4294967295.
    ''' </summary>
    Public Shared Sub AddLong(ByVal myLong As Long, ByRef RawData As String)
        Dim B1 As Integer
        Dim B2 As Integer
        Dim B3 As Integer
        Dim B4 As Integer

        Try
            B1 = myLong \ Bit24
            myLong -= B1 * Bit24
            B2 = myLong \ Bit16
            myLong -= B2 * Bit16
            B3 = myLong \ Bit8
            B4 = myLong - (B3 * Bit8)
            RawData &= Chr(B1)
            RawData &= Chr(B2)
            RawData &= Chr(B3)
            RawData &= Chr(B4)
        Catch ex As Exception
            HandleException("AddLong", ex)
        End Try
    End Sub
#End Region

#Region "Half bytes"
    '4 bit simple functions: GetHNibble/GetLNibble
    'GetHNibble reads a 4bit value from the HIGH Nibble of the current byte and increases the string pointer.
    Public Shared Function GetHNibble(ByVal RawData As String, ByRef PositionCounter As Integer) As Byte
        ' Bits 4..7 as 0..15, advancing; 167 (&HA7) gives 10. Only this reader advances, so
        ' call GetLNibble on a byte first.
        Dim enc As System.Text.Encoding
        Dim Rawdatabuff(1) As Byte
        Dim TempByte As Byte
        Dim Counter As Integer

        If (PositionCounter < RawData.Length) Then
            enc = System.Text.Encoding.GetEncoding(1252)
            enc.GetBytes(RawData, PositionCounter, 1, Rawdatabuff, 0)
            TempByte = Rawdatabuff(0)

            For Counter = 4 To 7
                If (TempByte And (2 ^ Counter)) = (2 ^ Counter) Then
                    GetHNibble += 2 ^ (Counter - 4)
                End If
            Next
            PositionCounter = PositionCounter + 1
            Return GetHNibble
        End If
    End Function

    'GetLNibble reads a 4bit value from the LOW Nibble of the current byte, but does not increase the string pointer.
    Public Shared Function GetLNibble(ByVal RawData As String, ByRef PositionCounter As Integer) As Byte
        ' Bits 0..3 without advancing; 167 gives 7. Reads through Asc, not code page 1252.
        Dim TempByte As Byte
        Dim Counter As Integer

        If (PositionCounter < RawData.Length) Then
            TempByte = Asc(RawData.Substring(PositionCounter, 1))
            For Counter = 0 To 3
                If (TempByte And (2 ^ Counter)) = (2 ^ Counter) Then
                    GetLNibble += 2 ^ Counter
                End If
            Next
            Return GetLNibble
        End If
    End Function

    'AddNibbles adds 2 4bit values to the current byte
    Public Sub AddNibbles(ByVal HNibble As Byte, ByVal LNibble As Byte, ByRef RawData As String)
        ' Instance method, unlike the others. Nibbles must be 0..15: 10 and 7 give Chr(167).
        Try
            RawData &= Chr(HNibble * 16 + LNibble)
        Catch ex As Exception
            HandleException("AddByte", ex)
        End Try
    End Sub
#End Region

#Region "Strings"

    'returns a string of a defined length
    Public Shared Function GetString(ByVal RawData As String, ByRef PositionCounter As Integer, ByVal Length As Integer) As String
        ' Returns Length characters and advances, Chr(0) included, so a register read here is
        ' written back unchanged by AddString.
        Dim myString As String
        If (PositionCounter + Length <= RawData.Length) Then
            'Return String of defined length
            myString = RawData.Substring(PositionCounter, Length)
            PositionCounter = PositionCounter + Length
            Return myString
        End If
    End Function

    'Adds a string of a defined length, respects chr(0) in strings
    Public Shared Sub AddString(ByVal myString As String, ByVal Length As Integer, ByRef RawData As String)
        ' Like AddTextString without substitution: exactly Length characters, padded with
        ' Chr(0); Nothing or an empty string gives Length zeros.
        Dim MyChar As String
        Dim Counter As Integer

        Try
            'add Char by char
            For Counter = 0 To Length - 1
                'Do not add more letters the the defined length
                If Counter > Len(myString) - 1 Then
                    MyChar = Chr(0)
                Else
                    'extract the char to be converted
                    MyChar = myString.Substring(Counter, 1)
                End If
                RawData &= MyChar
            Next
        Catch ex As Exception
            HandleException("AddString", ex)
        End Try
    End Sub
#End Region


    ''' <summary>
    ''' Shows a modal message box and returns; the Add helpers then continue, and nothing is
    ''' rethrown.
    ''' </summary>
    Public Shared Sub HandleException(ByVal moduleName As String, ByVal e As Exception)
        Try
            Windows.Forms.MessageBox.Show("Exception: " & e.Message & ControlChars.NewLine & "Module: " & moduleName & ControlChars.NewLine & "Method: " & e.TargetSite.Name, "Unexpected Exception", Windows.Forms.MessageBoxButtons.OK)
        Finally
        End Try
    End Sub
#End Region

#Region "Bitmanipulation"
    'Set single bits
    Public Shared Sub SetBit(ByRef BitSource As Long, ByVal BitNumber As Long, ByVal BitValue As Boolean)
        ' BitNumber is a mask, not a position: pass Bit3 or BitValue(3), both 8, to address
        ' bit 3. A mask with several bits sets or clears all of them at once.
        Dim MyValue As Long = BitSource
        If BitValue Then
            MyValue = MyValue Or BitNumber
        Else
            MyValue = (Not BitNumber) And MyValue
        End If
        BitSource = MyValue
    End Sub
    Public Shared Sub SetBit(ByRef BitSource As Integer, ByVal BitNumber As Integer, ByVal BitValue As Boolean)
        Dim MyValue As Integer = BitSource
        If BitValue Then
            MyValue = MyValue Or BitNumber
        Else
            MyValue = (Not BitNumber) And MyValue
        End If
        BitSource = MyValue
    End Sub
    Public Shared Sub SetBit(ByRef BitSource As Byte, ByVal BitNumber As Byte, ByVal BitValue As Boolean)
        Dim MyValue As Byte = BitSource
        If BitValue Then
            MyValue = MyValue Or BitNumber
        Else
            ' Example: BitSource 15, mask 4, clear gives (255 Xor 4) And 15 = 11.
            Dim MaxValue As Byte = (2 ^ 8) - 1
            Dim TempValue As Byte = MaxValue Xor BitNumber
            MyValue = TempValue And MyValue
        End If
        BitSource = MyValue
    End Sub

    'Get single bits
    Public Shared Function GetBit(ByVal Bitsource As Long, ByVal BitNumber As Long) As Boolean
        ' True only if every mask bit is set; mask 0 always gives True. Mask 6 on 6 is True,
        ' on 4 False.
        Dim Bitvalue As Long = 0
        Bitvalue = Bitsource And BitNumber
        If Bitvalue = BitNumber Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function GetBit(ByVal Bitsource As Integer, ByVal BitNumber As Integer) As Boolean
        Dim Bitvalue As Integer = 0
        Bitvalue = Bitsource And BitNumber
        If Bitvalue = BitNumber Then
            Return True
        Else
            Return False
        End If
    End Function
    Public Shared Function GetBit(ByVal Bitsource As Byte, ByVal BitNumber As Byte) As Boolean
        Dim Bitvalue As Byte = 0
        Bitvalue = Bitsource And BitNumber
        If Bitvalue = BitNumber Then
            Return True
        Else
            Return False
        End If
    End Function
#End Region
End Class 'End TranslationFunctions
