' Shared helpers that check whether a string converts to a number, pick a time separator, turn
' times into seconds or 12-hour form, open a link and probe files on disk. Each function stands
' alone and shares no state with the others. Most of them use On Error, so a failed conversion or
' file access becomes a False or fallback result rather than an exception. The numeric and time
' results follow the current culture, because they rely on VB conversion functions and
' Integer.TryParse.
Option Explicit On 
Option Strict On


Module MdlFunzioni

    Public Function TestNumero(ByRef StrTest As String) As Boolean
        Dim i As Integer
        ' Succeeds only for whole numbers within the Integer range, so "12.5" or "3000000000"
        ' gives False.
        Return Integer.TryParse(StrTest, i)
    End Function
    ''' <summary>
    ''' The value is truncated and then converted with CInt, so a decimal such as "12,7" can pass if
    ''' it converts to Double, but anything beyond the Integer range raises an overflow and returns
    ''' False.
    ''' </summary>
    Public Function TestNumeroLong(ByRef StrTest As String) As Boolean
        On Error GoTo L0
        Static i As Integer
        i = CInt(Int(CDbl(StrTest)) / 1)
        TestNumeroLong = True
        Exit Function
L0:
        TestNumeroLong = False

    End Function
    ''' <summary>
    ''' Int and the division by 1 cannot fail on their own, so the result is True exactly when CDbl
    ''' accepts the string.
    ''' </summary>
    Public Function TestNumeroVirgola(ByRef StrTest As String) As Boolean
        On Error GoTo L0
        Dim i As Double
        i = CDbl(Int(CDbl(StrTest)) / 1)
        TestNumeroVirgola = True
        Exit Function
L0:
        TestNumeroVirgola = False
    End Function

    '------------------------------------------------------------------------------
    ' ritorna il punto se è valido il punto come separatore dei millisecondi
    ' altrimenti ritorna i due punti
    '------------------------------------------------------------------------------
    Public Function SeparatoreTempo() As String

        On Error GoTo L0
        Dim dt As DateTime
        ' Whether "0.00.00" parses depends on the regional time settings, so two machines can get
        ' different separators.
        dt = TimeValue("0.00.00")
        SeparatoreTempo = "."
        Exit Function
L0:
        SeparatoreTempo = ":"
    End Function
    ''' <summary>
    ''' Seconds since midnight, with the date ignored; for example 01:02:03 gives 3600 + 120 + 3 =
    ''' 3723.
    ''' </summary>
    Public Function GetSecondi(ByRef time As DateTime) As Integer
        Return (Hour(time) * 3600 + Minute(time) * 60 + Second(time))
    End Function

    Public Function GetSituazione(ByVal stato As Engine.Enums.TypeSituazione) As String
        Return Helpers.Instance.GetSituazione(stato)
    End Function

    Public Sub OpenLink(ByRef link As String)
        Try
            Dim p As Process
            p = Process.Start(link)
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex)
        End Try

    End Sub
    ''' <summary>
    ''' Afternoon times are shifted back by half a day using OLE Automation day fractions: 15:30 is
    ''' 0.6458, minus 0.5 gives 0.1458, which is 03:30. TimeValue(CStr(tempo)) drops the date, so
    ''' afternoon results lose their date while morning values come back unchanged.
    ''' </summary>
    Public Function GetFormato12(ByRef tempo As Date) As Date
        If DatePart(DateInterval.Hour, tempo) >= 12 Then
            Return Date.FromOADate(TimeValue(CStr(tempo)).ToOADate - TimeSerial(12, 0, 0).ToOADate)
        Else
            Return tempo
        End If
    End Function


    Public Function FileEsiste(ByVal FileDaControllare As String) As Boolean
        On Error Resume Next
        FileEsiste = False
        FileDaControllare = Trim(FileDaControllare)
        ' The result is True only when the attributes are read without an error and the path is
        ' not a directory.
        If (GetAttr(FileDaControllare) And vbDirectory) = vbDirectory Then
        Else
            If Err.Number = 0 Then
                FileEsiste = True
            End If
        End If
    End Function

    Public Function TestApriFile(ByVal FileDaControllare As String) As Boolean
        On Error Resume Next
        FileDaControllare = Trim(FileDaControllare)
        TestApriFile = False 'valore di default
        Dim Filefree As Short
        Filefree = CShort(FreeFile())
        ' The file is opened for reading and then for appending, and each handle is closed at
        ' once. Err is never cleared, so a read failure skips the append attempt and leaves the
        ' result False.
        FileOpen(CInt(Filefree), FileDaControllare, OpenMode.Input, OpenAccess.Default, OpenShare.Default, -1)
        FileClose(CInt(Filefree)) 'lo chiudo subito poiché è un riconoscimento
        If Err.Number = 0 Then
            FileOpen(CInt(Filefree), FileDaControllare, OpenMode.Append, OpenAccess.Default, OpenShare.Default, -1)
            FileClose(CInt(Filefree)) 'lo chiudo subito poiché è un riconoscimento
        End If
        If Err.Number = 0 Then
            TestApriFile = True
        End If
    End Function

    Public Function ParseFileName(ByRef sFullPath As String) As String
        On Error GoTo L0
        ParseFileName = sFullPath
        Dim i As Short
        ' The string is scanned from its end, one character at a time. For "C:\a\b.txt" the
        ' backslash is found at i = 6, and the last 5 characters, "b.txt", are returned. With no
        ' backslash the whole input comes back unchanged.
        For i = 1 To CShort(Len(sFullPath))
            If Left(Right(sFullPath, CInt(i)), 1) = "\" Then
                ParseFileName = Right(sFullPath, i - 1)
                Exit Function
            End If
        Next
        Exit Function
L0:
        ParseFileName = ""
    End Function
End Module
