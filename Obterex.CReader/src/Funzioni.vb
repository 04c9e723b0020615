' Shared helpers: string-to-number checks, file existence and openability tests, a message-pumping
' wait, path and time formatting, web address trimming, and lookups of punch times by control
' code. The number and file checks use unstructured error handling, so any runtime error during
' conversion or file access becomes a False result and not an exception.
Imports Obterex.Engine.Dati

Module Funzioni
    Public Function GetTickCount() As Integer
        Return Environment.TickCount
    End Function

#Region "DA SPOSTARE IN UNA LIBRERIA"

    ''' <summary>
    ''' Any string CDbl can parse passes, but the value is truncated by Int and stored in a Short,
    ''' so "12.7" gives True while "40000" overflows and gives False.
    ''' </summary>
    Public Function TestNumero(ByRef StrTest As String) As Boolean
        On Error GoTo L0

        Dim NumLong As Short
        NumLong = Int(CDbl(StrTest)) / 1

        TestNumero = True

        Exit Function
L0:
        TestNumero = False
    End Function

    ''' <summary>
    ''' The target is a Double, so only a failed CDbl parse gives False; "1e300" passes.
    ''' </summary>
    Public Function TestNumeroVirgola(ByRef StrTest As String) As Boolean
        On Error GoTo L0

        Dim NumLong As Double
        NumLong = Int(CDbl(StrTest)) / 1

        TestNumeroVirgola = True

        Exit Function
L0:
        TestNumeroVirgola = False
    End Function


    ''' <summary>
    ''' CInt rounds and must fit an Integer, so "2.5" passes while "3000000000" fails.
    ''' </summary>
    Public Function TestNumeroLong(ByVal StrTest As String) As Boolean
        On Error GoTo L0

        Dim NumLong As Integer
        NumLong = CInt(StrTest) / 1

        TestNumeroLong = True

        Exit Function
L0:
        TestNumeroLong = False
    End Function

    Public Function FileEsiste(ByVal FileDaControllare As String) As Boolean
        'Controllo L'esistenza del file passatto

        On Error Resume Next
        FileEsiste = False

        FileDaControllare = Trim(FileDaControllare)

        ' GetAttr raises an error for a missing path. The result stays False unless no error was
        ' recorded and the path is not a directory.
        If (GetAttr(FileDaControllare) And FileAttribute.Directory) = FileAttribute.Directory Then
            'E' una directory, ritorna false
        Else
            If Err.Number = 0 Then
                FileEsiste = True
            End If
        End If

        Exit Function
    End Function

    Public Function TestApriFile(ByVal FileDaControllare As String) As Boolean
        'controlla che si possa aprire il file passatto
        On Error Resume Next
        FileDaControllare = Trim(FileDaControllare)

        TestApriFile = False

        Dim NDeviceRead As Short
        NDeviceRead = FreeFile()

        ' The file must open for both Input and Append, so it has to exist and be readable and
        ' writable. Err is never cleared, so a failure in the first open also skips the second.
        FileOpen(NDeviceRead, FileDaControllare, OpenMode.Input)
        FileClose(NDeviceRead)

        If Err.Number = 0 Then
            FileOpen(NDeviceRead, FileDaControllare, OpenMode.Append)
            FileClose(NDeviceRead)
        End If

        If Err.Number = 0 Then
            TestApriFile = True
        End If

        Exit Function
    End Function

    ''' <summary>
    ''' Busy-waits while pumping messages, for example ms=500 from tick 1000 ends once the tick
    ''' passes 1500. The TickCount &lt; Start test ends the loop if Environment.TickCount wraps to
    ''' negative.
    ''' </summary>
    Public Sub Wait(ByVal ms As Double)
        Dim Start, TickCount, Finito As Double
        Start = GetTickCount()
        TickCount = GetTickCount()
        Finito = GetTickCount() + ms

        Do
            'Cede permesso a windows di eseguire i suoi messaggi
            Application.DoEvents()
            TickCount = GetTickCount()
        Loop Until TickCount > Finito Or TickCount < Start
    End Sub

    ''' <summary>
    ''' Scans backwards for the last backslash and returns what follows: with "C:\dir\a.txt" a
    ''' backslash is found at RightPosition 6, giving "a.txt". Without a backslash the input comes
    ''' back unchanged, and an error gives "".
    ''' </summary>
    Public Function ParseFileName(ByRef sFullPath As String) As String
        'Toglie alla fine dalla full path l'ultimo file senza \

        On Error GoTo L0

        ParseFileName = sFullPath

        'Lunghezza della stringa
        Dim RightPosition, StrLen As Short
        StrLen = Len(sFullPath)

        'Quanto devo cercare
        For RightPosition = 1 To StrLen
            'Cerco alla fine il Bastard
            If Left(Right(sFullPath, RightPosition), 1) = "\" Then
                'Ok Beccata
                Return Right(sFullPath, RightPosition - 1)
            End If
        Next

        Exit Function
L0:
        Return ""
    End Function

    ''' <summary>
    ''' 14:30 becomes 2:30 and 12:05 becomes 0:05. In that branch any Days part of the span is
    ''' dropped.
    ''' </summary>
    Public Function GetFormato12(ByRef tempo As TimeSpan) As TimeSpan
        If tempo.Hours < 12 Then
            Return tempo
        Else
            Return New TimeSpan(0, tempo.Hours - 12, tempo.Minutes, tempo.Seconds, tempo.Milliseconds)
        End If
    End Function

#End Region

#Region "Accesso WebServer"
    Public Function CheckWebServerAddress(ByVal server As String) As String
        If Not server Is Nothing AndAlso server.EndsWith("/") Then
            Return server.Substring(0, server.Length - 1)
        Else
            Return server
        End If
    End Function
#End Region

#Region "Legge campi tempi"

    ''' <summary>
    ''' Looks only at the first NumeroPunzonature entries.
    ''' </summary>
    Public Function PuntoValido(ByVal tempi As DatiSITempi, ByVal punto As Integer) As Boolean
        For Punzone As Integer = 0 To tempi.NumeroPunzonature - 1
            If tempi.CodicePunto(Punzone) = punto Then
                Return True
            End If
        Next
        Return False
    End Function

    ''' <summary>
    ''' The validity flag is thrown away, so a missing point is indistinguishable from a real zero
    ''' time.
    ''' </summary>
    Public Function GetTempo(ByVal tempi As DatiSITempi, ByVal punto As Integer) As TimeSpan
        Dim valido As Boolean = False
        Return GetTempo(tempi, punto, valido)
    End Function

    ''' <summary>
    ''' If a control code appears more than once, the first punch's split time wins. Otherwise
    ''' valido is False and a zero span is returned.
    ''' </summary>
    Public Function GetTempo(ByVal tempi As DatiSITempi, ByVal punto As Integer, ByRef valido As Boolean) As TimeSpan
        For Punzone As Integer = 0 To tempi.NumeroPunzonature - 1
            If tempi.CodicePunto(Punzone) = punto Then
                valido = True
                Return tempi.TempoSplit(Punzone)
            End If
        Next
        valido = False
        Return New TimeSpan(0, 0, 0)
    End Function
#End Region


End Module
