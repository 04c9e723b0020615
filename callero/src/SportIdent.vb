' Opens and configures the serial station link held by FrmMain.SiComm, and supplies byte-level
' helpers for the station's two-byte values. The helpers convert seconds to and from two-character
' big-endian strings, parse time text with a comma fraction, and compute and pack a 16-bit
' checksum. DetectStation must run before the port is used. It records the chosen baud rate in
' strBautRate and clears bSiError before initializing, then reads bSiError again after a
' half-second wait to decide whether to open the port. crc produces a 16-bit value that
' GetStringCRC turns into two characters.
Imports Evnovo
Imports Obterex.Engine.My.Resources

Module SportIdent

    ''' <summary>
    ''' Cleared by DetectStation before initialization and read again after the wait; if it is True
    ''' at that point, the station stays unconnected.
    ''' </summary>
    Public bSiError As Boolean
    Public strBautRate As String
    Public Const STX As Byte = 2
    Public Const ETX As Byte = 3
    Public Const ACK As Byte = 6
    Public Const NAK As Byte = 21
    Public Const DLE As Byte = 16
    Public Const ms As Byte = 77

    Public Function DetectStation(ByRef Port As Byte, Optional ByRef strBaud As String = "4800") As FrmMain.StatoStation
        ' NoStation is assigned first so that any runtime error, which jumps to the ex label,
        ' returns it unchanged.
        DetectStation = FrmMain.StatoStation.NoStation
        Dim bConnectionSuccessfull As Boolean = False

        On Error GoTo ex

        ' Auto is never passed to the port: it becomes the fixed rate 38400. Because strBaud is
        ' ByRef, the caller also sees the substituted value.
        If strBaud = "Auto" Then strBaud = 38400
        strBautRate = strBaud
        bSiError = False

        FrmMain.SiComm.Initialize(Port, strBaud)
        FrmMain.AddTrace("Inizio Connessione Port: " & Str(Port) & "Baudrate: " & strBaud) ' NOTRANSLATE

        Funzioni.Wait(500)

        ' Only if nothing set bSiError during the half-second pause is the port opened, switched
        ' to direct mode with the protocol flag taken from the race file, and FrmMain's read and
        ' card-present flags cleared.
        If Not bSiError Then
            FrmMain.AddTrace("Connessione avvenuta: Bms3..6:" & Str(FrmMain.FileGara.UseOldProtocol)) ' NOTRANSLATE
            FrmMain.SiComm.PortOpen = True
            FrmMain.SiComm.Use_BS3_6_Commands = FrmMain.FileGara.UseOldProtocol
            FrmMain.SiComm.SetModeDirect()
            DetectStation = FrmMain.StatoStation.Connect
            FrmMain.blnReadyToRead = False
            FrmMain.blnCardIn = False
        End If

        Exit Function
ex:
    End Function

    Public Function ConvTempo(ByVal LngNumero As Integer) As String
        Dim ByteAlto As Byte
        Dim Byte1 As Byte

        ConvTempo = 0
        ' Splits a value below 65536 into a high and a low byte character. For example, 1000 gives
        ' Chr(3) & Chr(232), since 1000/256 = 3.90625 and 0.90625*256 = 232. Larger values return
        ' the text "0".
        If LngNumero < 65536 Then
            ByteAlto = Int(LngNumero / 256)                            ' Byte di valore "alto"
            Byte1 = Int(((LngNumero / 256) - Int(LngNumero / 256)) * 256)  ' Byte di valore "basso"
            ConvTempo = Chr(ByteAlto) & Chr(Byte1)
        End If

    End Function

    Public Function GetTime(ByVal strTime As String) As Date
        Dim h As Short
        Dim m As Short
        Dim l As Integer

        ' Exactly two characters are required; any other length yields midnight.
        If Len(strTime) <> 2 Then GoTo ex

        ' Reverses ConvTempo: the two characters form a big-endian count of seconds. For example,
        ' Chr(14) & Chr(141) is 3725, which splits into 1 h, 2 min and 5 s.
        l = Asc(Left(strTime, 1)) * 256 + Asc(Right(strTime, 1))

        h = Int(l / 3600)
        l = l - h * 3600
        m = Int(l / 60)
        l = l - m * 60

        GetTime = TimeSerial(h, m, l)

        Exit Function
ex:
        GetTime = TimeSerial(0, 0, 0)
    End Function

    Public Function GetTimeOcxString(ByVal strTime As String) As TimeSpan
        Dim Hour As Short
        Dim Min As Short
        Dim Sec As Short
        Dim HSec As Short
        Dim Sep1 As Short
        Dim Sep2 As Short
        Dim SepD As Integer

        Try
            ' Expects h:m:s with an optional comma fraction. Only the first digit after the comma
            ' is used, scaled by 100 into milliseconds, so "1:02:03,4" gives 1 h 2 min 3 s 400 ms.
            ' A missing colon or a non-numeric part falls into the Catch and returns zero.
            Sep1 = InStr(1, strTime, ":")
            Sep2 = InStr(Sep1 + 1, strTime, ":")
            SepD = InStr(1, strTime, ",")
            Hour = CShort(Left(strTime, Sep1 - 1))
            Min = CShort(Mid(strTime, Sep1 + 1, Sep2 - Sep1 - 1))
            Sec = CShort(Mid(strTime, Sep2 + 1))
            HSec = 0
            If SepD > 0 Then
                Sec = CShort(Mid(strTime, Sep2 + 1, SepD - Sep2 - 1))
                HSec = CShort(Utils.Instance.ConvertTo(strTime.Substring(SepD, 1), 0) * 100)
            End If

            GetTimeOcxString = New TimeSpan(0, Hour, Min, Sec, HSec)
        Catch ex As Exception
            GetTimeOcxString = New TimeSpan(0, 0, 0)
        End Try
    End Function

    Public Function GetStringCRC(ByRef sum As Integer) As String

        On Error GoTo ex

        Dim Byte2, ByByte As Byte
        Dim Fixed As Integer

        ' Values above 65536 are reduced by repeated subtraction, then split into a high and a low
        ' character. For example, 4660 gives Chr(18) & Chr(52), and values under 256 get a zero
        ' high character.
        Fixed = 256 * 256

        Do Until sum <= Fixed
            sum = sum - Fixed
        Loop

        If sum < 256 Then
            GetStringCRC = Chr(0) & Chr(sum)
        Else
            ByByte = sum Mod 256
            Byte2 = (sum - ByByte) / 256
            GetStringCRC = Chr(Byte2) & Chr(ByByte)

        End If
        Exit Function
ex:
        GetStringCRC = Chr(0) & Chr(0)
    End Function

    Public Function crc(ByVal s As String) As Integer

        ' Strings shorter than two characters give 0. A two-character string returns its two bytes
        ' as one 16-bit value, with no shifting.
        If s = "" Or Len(s) < 2 Then
            crc = 0
            Exit Function
        End If

        Dim i, k, j, crc_sum As Integer

        i = 1
        crc_sum = 0

        crc_sum = Asc(Mid(s, i, 1))
        crc_sum = crc_sum * 256
        i = i + 1
        crc_sum = crc_sum + Asc(Mid(s, i, 1))

        If Len(s) = 2 Then
            crc = crc_sum
            GoTo ex
        End If

        ' Each pass loads the next two characters as a 16-bit word k, and i is advanced an extra
        ' step inside the loop. An odd final character is padded with a zero low byte and ends the
        ' loop. An even-length string gets one extra zero word before i passes Len+2: with 4
        ' characters, i=3 reads characters 3 and 4, then i=5 feeds the zero word.
        For i = 3 To Len(s) + 2
            If i < Len(s) Then

                k = Asc(Mid(s, i, 1))
                k = k * 256
                i = i + 1
                k = k + Asc(Mid(s, i, 1))

            Else
                If i = Len(s) Then

                    k = Asc(Mid(s, i, 1))
                    k = k * 256

                Else
                    k = 0
                End If

                i = i + 2
            End If

            ' Feeds k into crc_sum one bit at a time from the top. The register doubles, takes k's
            ' top bit as its new low bit, and is XORed with the constant whenever its own top bit
            ' was set before the shift, all masked to 16 bits.
            For j = 0 To 15

                If (crc_sum And 32768) Then
                    crc_sum = (crc_sum + crc_sum) And 65535
                    If (k And 32768) Then
                        crc_sum = (crc_sum + 1) And 65535
                    End If
                    crc_sum = (crc_sum Xor 32773) And 65535
                Else
                    crc_sum = (crc_sum + crc_sum) And 65535
                    If (k And 32768) Then
                        crc_sum = (crc_sum + 1) And 65535
                    End If
                End If
                k = (k + k) And 65535
            Next
        Next


        crc = crc_sum

        Exit Function
ex:
    End Function

End Module
