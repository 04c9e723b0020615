Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Friend Module Costanti

    Friend isVersionPro As Boolean
    ''' <summary>
    ''' Written only by SetLimit in the shown code, and always copied to MyEngine.Instance.MaxAtleti
    ''' right after.
    ''' </summary>
    Public MaxLetture As Integer
    Public Const CALLERO6_COMPLETA As Boolean = False
    ''' <summary>
    ''' Equals Integer.MaxValue, so it acts as an unlimited cap for Professional and Ultimate.
    ''' </summary>
    Public Const MAXATLETI As Integer = 2147483647
    Friend IsUltimate As Boolean
    Friend TipoVersione As TypeVersione

    Public Const STRVERSIONE As String = "4.2.3"
    Public Const Programma As String = "Obterex Reader"
    Public StrNomeChiave As String

    Public Const SITO As String = "http://www.vendor.example"

    Public Const FILTRO_FILE As String = "File Obterex Reader (*.ord)|*.ord"
    Public Const FILTRO_FILE_CALLERO As String = "File Obterex Si-Card (*.osc)|*.osc"
    Public Const FILTRO_FILE_SAVE As String = "File Obterex Reader (*.ord)|*.ord"

    Public Const MSGINFO As String = "Per utilizzare il programma occorre inserire la chiave di attivazione."
    Public Const MSGINFOMOD As String = "Per utilizzare il programma occorre inserire la chiave di attivazione."
    Public Const TIMEOUT As Short = 10

    Friend Function COPYRIGHT() As String
        Return GetCopyright(" © 2007-{0} Evnovo - http://www.vendor.example")
    End Function

    Friend Function COPYRIGHT2() As String
        Return GetCopyright(" © 2007-{0} Evnovo")
    End Function

    ''' <summary>
    ''' The format must contain a {0} placeholder, which receives the year.
    ''' </summary>
    Friend Function GetCopyright(format As String) As String
        Dim year As Integer = DateTime.Now.Year
        ' The year is clamped to a floor, so a clock set in the past never yields a range that
        ' ends before it.
        If year < 2021 Then year = 2021
        Return String.Format(format, year)
    End Function

    ''' <summary>
    ''' Test and Free both get 10 readings and no Pro flags. A value matching no case leaves all
    ''' flags and MaxLetture unchanged.
    ''' </summary>
    Friend Sub SetLimit(versione As TypeVersione)
        ' The edition is stored even when no case below matches it.
        TipoVersione = versione
        Select Case versione
            Case TypeVersione.Test, TypeVersione.Free
                isVersionPro = False
                IsUltimate = False
                MaxLetture = 10
            Case TypeVersione.Standard
                isVersionPro = True
                IsUltimate = False
                MaxLetture = 150
            Case TypeVersione.Professional
                isVersionPro = True
                IsUltimate = False
                MaxLetture = MAXATLETI
            Case TypeVersione.Ultimate
                isVersionPro = True
                IsUltimate = True
                MaxLetture = MAXATLETI
        End Select
        ' Runs after the Select whatever the outcome, so an unmatched edition pushes the previous
        ' MaxLetture again.
        MyEngine.Instance.MaxAtleti = MaxLetture
    End Sub
End Module
