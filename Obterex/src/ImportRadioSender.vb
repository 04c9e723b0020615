Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Net

''' <summary>
''' The punches that RadioSender exports as CSV (a header, then card;control;type;time;PC time;sent,
''' the type 2 control, 3 start, 4 finish, 7 clear, 10 check), loaded as when they reach the web
''' server.
''' </summary>
Public Class ImportRadioSender

    Public Shared Instance As New ImportRadioSender

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Loads every punch of the file; lines that can't be read and cards of no athlete are listed.
    ''' </summary>
    Public Function ImportaFile(file As String) As List(Of DatiErrore)
        Dim errori As New List(Of DatiErrore)
        For Each riga In IO.File.ReadAllLines(file).Skip(1)
            Dim c() As String = riga.Split(";"c)
            Dim card, punto, tipo As Integer
            If c.Length < 4 OrElse Not Integer.TryParse(c(0), card) OrElse Not Integer.TryParse(c(1), punto) OrElse Not Integer.TryParse(c(2), tipo) Then
                If riga.Trim() <> "" Then errori.Add(New DatiErrore(TypeErrore.Errore, LM.T("Riga non valida: {0}", riga)))
            ElseIf Gara.GetAtletaFromCallero(card) Is Nothing Then
                errori.Add(New DatiErrore(TypeErrore.Warning, LM.T("Callero {0} non trovato", card)))
            Else
                Dim e As ErroreImport = Carica(card, punto, tipo, c(3))
                If e IsNot Nothing Then errori.Add(New DatiErrore(CType(e.Tipo, TypeErrore), e.Messaggio))
            End If
        Next
        Return errori
    End Function

    ''' <summary>
    ''' As the web server's pages: start, clear and check by the type; a finish, or a punch on the
    ''' race's finish point, as a finish time; any other as a radio point, which the race then lists.
    ''' </summary>
    Private Function Carica(card As Integer, punto As Integer, tipo As Integer, tempo As String) As ErroreImport
        Dim data As New StartData With {.Card = card, .Tempo = Engine.Utils.Instance.StringToTs(tempo)}
        Select Case tipo
            Case 3
                Return ImportCallero.Instance.ImportaTempoStart(data)
            Case 7
                Return ImportCallero.Instance.ImportaTempoGenerico(data, WebCallbackType.CardClear)
            Case 10
                Return ImportCallero.Instance.ImportaTempoGenerico(data, WebCallbackType.CardCheck)
        End Select
        If tipo = 4 OrElse (Gara.UsaPuntoFinish AndAlso Gara.PuntoFinish = punto) Then
            ImportCallero.Instance.CaricaTempoFine(card, tempo)
        Else
            ImportCallero.Instance.CaricaRadioTime(punto, card, tempo)
            If Not Gara.PuntiRadio.ContainsKey(punto) Then Gara.PuntiRadio(punto) = ""
        End If
        Return Nothing
    End Function

End Class
