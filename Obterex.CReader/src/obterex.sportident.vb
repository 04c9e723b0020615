Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports System.Globalization

Module SportIdent

    Public bSiError As Boolean
    Public strBautRate as string
    Public Const STX As Byte = 2
    Public Const ETX As Byte = 3
    Public Const ACK As Byte = 6
    Public Const NAK As Byte = 21
    Public Const DLE As Byte = 16
    Public Const ms As Byte = 77
    ''' <summary>
    ''' Must run before GetTimeOcxString, which splits on these separators: ":" and the culture's
    ''' decimal separator unless the options override both.
    ''' </summary>
    Public Sub InitModule(opzioni as Opzioni)
       Dim ci As CultureInfo = CultureInfo.CurrentCulture
	TimeSep = ":"
	DecimiSep = ci.NumberFormat.NumberDecimalSeparator
       If opzioni.SovrascriviFormatoTempo Then
           TimeSep = opzioni.SeparatoreTempo
           DecimiSep = opzioni.SeparatoreDecimale
       End If
    End Sub
    
    ' '*********************************************************
    ' FUNCTION NAME : DetectStation
    ' Frm chiamante : Obterex.CReader
    ' Descrizione   : Apre la porta del modulo alla velocita' indicata.
    '                 Restituisce lo stato della connessione
    ' '*********************************************************
    Function DetectStation(ByRef Port as Byte, optional BYREF strBaud As String = "4800") As FrmMain.StatoStation
        Dim blnDetected As Boolean
        
        ' Stays NoStation on any error, because Detect_Error falls through without setting a
        ' result.
        DetectStation = FrmMAin.StatoStation.NoStation
        blnDetected = False
        On Error GoTo Detect_Error
        
        ' Auto always opens at 38400; strBaud is ByRef, so the caller also sees 38400 afterwards.
        If strBaud = "Auto" Then strBaud = 38400
        strBautRate = strBaud
        
        ' Cleared first so the check after the wait reflects only this attempt.
        bSiError = False
        With FrmMain
            'Comando di apertura porta
            .SiComm.Initialize(Port, strBaud, SI_Comm.ms_Type.NoneAutoDetect, "")
            
            .AddTrace("Inizio Connessione Port: " & Str(Port) & "Baudrate: " & strBaud)
            'Controllo che non ci siano stati errori
            Call Wait(500)
            If Not(bSiError) Then
                ' FileGara must be a FileCallero, otherwise DirectCast throws and the result stays
                ' NoStation.
                FrmMain.AddTrace("Connessione avvenuta: Bms3..6:" & Str(DirectCast(FrmMain.FileGara, Engine.Dati.FileCallero).UseOldProtocol))
                .SiComm.PortOpen = True
                .SiComm.Use_BS3_6_Commands = DirectCast(.FileGara,Engine.Dati.FileCallero).UseOldProtocol
                .SiComm.SetModeDirect         
                DetectStation = FrmMain.StatoStation.Connect
                .blnReadyToRead = false
                .blnCardIn = False
           End If
        End With
        
        Exit Function
Detect_Error:
    
    End Function
    
    ' '*********************************************************
    '     'FUNCTION NAME : ConvTempo
    ' Frm chiamante : Obterex.CReader
    ' Descrizione   : Converte un numero Long in Formato zzzx per le varie funzioni SetComm...
    ' Parametri in  : ByVal LngNumero As Long: numero con cui la funzione va a effettuare la conversioni
    ' Parametri out : string
    'Valori restituiti: 
    'due caratteri (byte alto, byte basso) se il numero e' minore di 65536
    '"0" se il numero non puo' essere scritto in zzzx
    ' '*********************************************************
    Function ConvTempo(ByVal LngNumero  As Integer) As String
        Dim Result As String = "0" 
        
        ' Values of 65536 and above return the single character "0". Example: 3725 gives HB 14
        ' and LB 141, i.e. Chr(14) & Chr(141).
        If LngNumero < 65536 then           
            Dim HB As byte = Int(LngNumero / 256) 
            Dim LB As byte = Int(((LngNumero / 256) - Int(LngNumero / 256)) * 256) 
            Result = Chr(HB) & Chr(LB) 
        End If
        
        Return Result         
    End Function
    
    ' ' FUNCTION NAME: GetTime
    ' Frm chiamante : IpportMod
    ' Descrizione   : Per ric dal .Read_Data
    ' Parametri in  : ByVal strTime As String: numero a due cifre esadecimali
    ' Parametri out : 
    'Valori restituiti: Prende in ingresso un formato zzzx converte in Time il formato zzzx usando
    ' 256"  zzz*256 +x"
    
    Function GetTime(ByVal strTime As String) As date
    
        ' Inverse of ConvTempo: Chr(14) & Chr(141) gives 3725 s, i.e. 01:02:05. Any other length
        ' returns midnight.
        if Len(strTime) = 2 then
            Dim intTime As Integer = (Asc(Left(strTime, 1)) * 256) + Asc(Right(strTime, 1))
            Dim Ore As Short= Int(intTime / 3600)
            intTime = intTime - (Ore * 3600)
            Dim Minuti As Short = Int(intTime / 60)
            intTime = intTime - (Minuti * 60)
            Return TimeSerial(Ore, Minuti, intTime)
        End If
        
        return TimeSerial(0,0,0)         
        
    End Function
 
Public TimeSep As String
   Public DecimiSep As String
    ' ' FUNCTION NAME: GetTimeOcxString
   Function GetTimeOcxString(ByVal strTime As String) As TimeSpan
       Try
           Dim iOre, iMinuti, iSecondi, iCentesimi As Short
           ' Example with ":" and ".": "1:02:05.3" gives 1 h 2 min 5 s 300 ms; only the first
           ' digit after the separator counts, as tenths.
           Dim secondo As Short = InStr(1, strTime, TimeSep)
           Dim minuto As Short
		Dim decimi As Integer
           minuto = InStr((secondo + 1), strTime, TimeSep)
		decimi = InStr(1, strTime, DecimiSep)
           iOre = CShort(Left(strTime, (secondo - 1)))
           iMinuti = CShort(Mid(strTime, (secondo + 1), minuto - secondo - 1))
           iSecondi = CShort(Mid(strTime, (minuto + 1)))
		iCentesimi = 0
           If decimi > 0 Then
			iSecondi = CShort(Mid(strTime, (minuto + 1), decimi - minuto - 1))
			' decimi is a 1-based InStr position, so as a 0-based Substring index it selects
			' the character after the separator.
			iCentesimi = Evnovo.Utils.Instance.ConvertTo(strTime.Substring(decimi,1), 0)*100
		End If
           
           Return New TimeSpan(0, iOre, iMinuti, iSecondi, iCentesimi)
       Catch ex As Exception
           ' Malformed input, such as a missing separator, yields zero instead of throwing.
           Return New TimeSpan(0, 0, 0)
       End Try
   End Function
    
    'Calcolo di verifica CheckSum
    Function GetStringCRC(ByRef sum As Integer) As String
        ' sum is ByRef and reduced in place. The result is high byte first: 4660 gives Chr(18) &
        ' Chr(52). Any conversion error returns two zero characters.
        On Error GoTo GetStringCRC_Err
        Dim lowb As Byte
        Dim highb As Byte
        Dim stringCRC As String
        Dim lngOffset As Integer = 65536
        
        Do While sum > lngOffset
            sum = sum - lngOffset
        Loop
        
        If sum < 256 Then
            stringCRC = Chr(0) & Chr(sum)
            
        Else
            lowb = sum Mod 256
            highb = CByte((sum - lowb) / 256)
            
            stringCRC = (Chr(highb) & Chr(lowb))
        End If
        
        Return stringCRC
        
GetStringCRC_Err:
        
        Return(Chr(0) & Chr(0))
        
    End Function
    
    ''' <summary>
    ''' Returns a 16-bit value; under two characters gives 0, exactly two gives first*256 + second.
    ''' </summary>
    Function crc(ByVal s As String) As Integer
        ' 1) Check that string exists
        If s = "" Or Len(s) < 2 Then
            Return 0
        End If
        
        ' 2) Initialize result
        Dim ret, pos, n As Integer
        pos = 1
        ret = 0
        ret = Asc(Mid(s, pos, 1))
        ret = ret * 256
        pos = pos + 1
        ret = ret + Asc(Mid(s, pos, 1))
        
        ' If message is only 2 bytes long there is no 
        ' need to do the complicated bit, so just return the result
        If Len(s) = 2 Then
            Return ret
        End If
        
        ' 3) Process bytes one at a time
        Dim b As Integer
        ' The counter also advances inside the body, so each pass consumes one 16-bit word. An
        ' odd last byte is padded with a zero low byte; an even length instead gets one extra
        ' all-zero word. Changing this stepping changes every checksum.
        For pos = 3 To Len(s) + 2
            If pos < Len(s) Then
                b = Asc(Mid(s, pos, 1))
                b = b * 256
                pos = pos + 1
                b = b + Asc(Mid(s, pos, 1))
            Else
                If pos = Len(s) Then
                    b = Asc(Mid(s, pos, 1))
                    b = b * 256
                Else
                    b = 0
                End If
                pos = pos + 2
            End If
            
            ' Process each bit one at a time
            For n = 0 To 15
                ' The top bit is tested before shifting because it is the bit shifted out, which
                ' decides the XOR.
                If ret And 32768 Then
                    ret = (((ret + ret) And &HFFFF))
                    If b And 32768 Then
                        ret = ((ret + 1) And &HFFFF)
                    End If
                    ' XOR the result with the polynomial that = x^15 + x^2 + x^0
                    ret = ((ret Xor 32773) And &HFFFF)
                Else
                    ret = (((ret + ret) And &HFFFF))
                    If b And 32768 Then
                        ret = ((ret + 1) And &HFFFF)
                    End If
                End If
                ' Brings the next bit of b to the tested top position; 16 passes consume the
                ' word.
                b = (((b + b) And &HFFFF))
            Next n
        Next pos
        
        ' 4) Return result
        Return ret
        
    End Function

End Module    
