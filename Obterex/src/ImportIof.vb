' Imports race categories, or a whole single-day race with results, from IOF XML into the engine's
' current race. The category path asks whether to clear existing categories, prompts for a race
' number, downloads the class list to a temporary file, checks it with CheckFile and hands it to
' LoadFileIOF, which adds one category per class. The race path starts a new single-day project,
' reads an IOF result file, lets the user edit the race settings, then builds one course and one
' category per class and adds each runner through AddAtleta. TempFile and CancellaDati are
' instance fields read by the completion handler and LoadFileIOF, so they must be set before
' either runs.
Imports System
Imports System.ComponentModel
Imports System.IO
Imports System.Windows.Forms
Imports System.Linq
Imports System.Xml
Imports Obterex.Impex
Imports Obterex.Engine.Dati
Imports Evnovo
Imports Evnovo.Windows
Imports Obterex.Engine


Public Class ImportIof


    ''' <summary>
    ''' Shared instance used by callers; the class keeps per-import state in its fields, so
    ''' concurrent imports through it would overwrite each other's temp file and clear flag.
    ''' </summary>
    Public Shared Instance As New ImportIof

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' TempFile holds the downloaded class list path and CancellaDati whether existing categories
    ''' are cleared before loading; both are set in ImportaCategorieInternet.
    ''' </summary>
    Private TempFile As String = "", CancellaDati As Boolean = False

#Region "Importa categorie"

    ''' <summary>
    ''' The question is asked only when categories already exist; otherwise No is assumed, so
    ''' nothing is cleared. Cancel aborts with False before any download.
    ''' </summary>
    Public Function ImportaCategorieInternet() As Boolean
        Dim aDati As DialogResult
        If Gara.Categorie.Count > 0 Then
            aDati = MessageBox.Show(LM.T("Cancellare le categorie già inserite?"), "", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
            If aDati = DialogResult.Cancel Then Return False
        Else
            aDati = DialogResult.No
        End If
        Return ImportaCategorieInternet(aDati = DialogResult.Yes)
    End Function

    ''' <summary>
    ''' Returns False when the user leaves the prompt empty, when the downloaded file fails
    ''' CheckFile, or when downloading or loading throws; True only after the class list has been
    ''' loaded.
    ''' </summary>
    Public Function ImportaCategorieInternet(cancella As Boolean) As Boolean
        Dim aInsert As String
        Dim aNumero As Integer
        ' Repeats the prompt until ConvertTo yields a non-negative number; the original text, not
        ' the converted number, is what goes into the request.
        Do
            aInsert = InputBox(LM.T("Inserire il numero della gara da scaricare ('ANNO + NUMERO GARA' ES:20137)"), LM.T("Categorie da internet"), $"{DateTime.Now.Year}XX")
            If String.IsNullOrEmpty(aInsert) Then Return False
            aNumero = Evnovo.Utils.Instance.ConvertTo(aInsert, -1)
            If aNumero < 0 Then MessageBox.Show(LM.T("Numero non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation) Else Exit Do
        Loop

        FrmWait.Show()
        Application.DoEvents()
        ' Must be set before LoadFileIOF, which reads this field rather than its own parameter.
        CancellaDati = cancella
        Dim aClient As New System.Net.WebClient
        TempFile = Path.GetTempFileName

        AddHandler aClient.DownloadFileCompleted, AddressOf XmlDownloadFileCompletedFISO
        Dim aLink = $"http://www.fiso.it/script/esportazioni/ClassList_xml.php?gara={aInsert}"
        Try
            aClient.DownloadFile(New Uri(aLink), TempFile)

            ' CheckFile has already told the user why the file was rejected, so only the wait form
            ' is reset here.
            If CheckFile(TempFile) = False Then
                frmMain.Instance.ResetWaitForm()
                Return False
            End If

            LoadFileIOF(TempFile, CancellaDati, IofExtension.Fiso)

            frmMain.Instance.ResetWaitForm()
            Return True
        Catch ex As Exception
            frmMain.Instance.ResetWaitForm()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione categorie."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Return False
        End Try
    End Function

#End Region

#Region "Importa gare event"

    ''' <summary>
    ''' Replaces the current project with a new single-day one, so the imported race is never merged
    ''' into an existing race. Returns False only if the result file cannot be read.
    ''' </summary>
    Public Function ImportaGara([file] As String) As Boolean

        Dim aProget As New DatiProgetto(Enums.TypeProgetto.SingleDay)
        MyEngine.Instance.NuovoProgetto(aProget)
        Dim aDati As DialogResult = DialogResult.Cancel
        aProget.Gara = aProget.CreaNuovaGara
        Dim aGara = aProget.Gara

        Dim aRes As IofResult
        Try
            aRes = ImportIof30.Instance.ImportResult(file)

        Catch ex As Exception
            MsgBoxEx.ShowException(ex)
            Return False
        End Try
        With aGara
            .StatoGara = Enums.TypeStatoGara.FileNuovo
            .DataGara = aRes.Date
            ' A result file without a usable date yields an early year such as year 1; any year
            ' before 2000 falls back to today.
            If (.DataGara.Year < 2000) Then .DataGara = Now
            .TempoPartenzaSportIdent = aRes.StartTime
            .DescrizioneGara = aRes.Name
            .Sistema = Enums.TypeSistema.Nessuno

            ' The settings dialog's result is ignored; the import continues whatever the user
            ' chooses.
            Dim aFrm As New FrmModificaGara(aProget)
            aFrm.ShowDialog()
            ' Only a warning: the import still proceeds, building one course per class as for a
            ' single-course race.
            If (aGara.MultiPercorso) Then
                MessageBox.Show(LM.T("L'importazione iof non è compatibile con gara a staffetta o multipercorso"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If

            ' Each class produces a course and a category with the same name, so the category's
            ' Percorso finds its course by that name.
            For Each aCategory As IofResultClass In aRes.Classes
                Dim aP As New DatiPercorso
                aP.Nome = aCategory.Name
                .AddPercorso(aP)

                Dim aCat As New DatiCategoria
                aCat.Nome = aCategory.Name
                aCat.Percorso = aCategory.Name
                .AddCategoria(aCat)

                ' The first runner of each class defines the course's control sequence from their
                ' split codes; later runners do not change it, so a first runner with missing
                ' punches gives a shorter course.
                Dim firstAthlete As Boolean = True
                For Each aAth As IofResultPerson In aCategory.Athletes
                    Dim aAtl = AddAtleta(aAth, aRes, aGara)
                    aAtl.Categoria = aCategory.Name
                    If firstAthlete Then
                        Dim p As Integer = 0
                        For Each aSplit In aAth.SplitTimes
                            aP.SequenzaPunti(p) = aSplit.Code
                            p += 1
                        Next
                        aP.NumeroPunti = p
                        firstAthlete = False
                    End If
                Next
            Next

            ' Marked closed once every class and runner has been added, since the data are
            ' finished results.
            .StatoGara = Enums.TypeStatoGara.GaraChiusa

            Return True
        End With
    End Function

#End Region

    ''' <summary>
    ''' On a failed download only an error message is shown; on success the temp file is loaded with
    ''' the current CancellaDati.
    ''' </summary>
    Private Sub XmlDownloadFileCompletedFISO(ByVal sender As Object, ByVal e As AsyncCompletedEventArgs)

        If e.Error IsNot Nothing Then
            ' An error has occured during the file download process.
            frmMain.Instance.ResetWaitForm()
            MessageBox.Show(LM.T("Errore collegamento: {0}", e.Error.Message), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            ' The file was successfully downloaded
            Try
                LoadFileIOF(TempFile, CancellaDati, IofExtension.Fiso)

                frmMain.Instance.ResetWaitForm()
            Catch ex As Exception
                frmMain.Instance.ResetWaitForm()
                MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione categorie."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Clearing depends on the CancellaDati field, not on the cancella argument. Every new category
    ''' points at the first existing course; if there is none, a placeholder course is created once,
    ''' on the first class, and shared by the rest.
    ''' </summary>
    Private Sub LoadFileIOF([file] As String, cancella As Boolean, type As IofExtension)
        If CancellaDati Then
            Gara.Categorie.Clear()
        End If

        Dim aPerc As DatiPercorso = Nothing
        If Gara.Percorsi.Count > 0 Then aPerc = Gara.Percorsi.Values(0)

        For Each aCall In ImportIof30.Instance.ImportClassList([file], type)
            If aPerc Is Nothing Then
                aPerc = New DatiPercorso
                aPerc.Nome = LM.T("Temporaneo")
                Gara.AddPercorso(aPerc)
            End If

            Dim aC As New DatiCategoria
            aC.Nome = aCall.Name
            ' The class id goes into the short name, while the full class name becomes the
            ' category name.
            aC.NomeBreve = aCall.Id
            aC.Percorso = aPerc.Nome
            Gara.AddCategoria(aC)
        Next

    End Sub

    ''' <summary>
    ''' A file that loads as XML passes. Otherwise its whole text is read: exactly the reply "Nessun
    ''' Iscritto" (after trimming) means the race has no classes, anything else is reported as an
    ''' invalid file. Either way False is returned.
    ''' </summary>
    Private Function CheckFile([file] As String) As Boolean

        Dim aDoc As New XmlDocument
        Try
            aDoc.Load([file])
            Return True
        Catch ex As Exception
        End Try

        Dim aSb As New Text.StringBuilder
        Using aSr As New StreamReader([file], Text.Encoding.UTF8)
            While True
                Dim aLine As String = aSr.ReadLine()
                If aLine Is Nothing Then Exit While
                aSb.AppendLine(aLine)
            End While
        End Using
        If aSb.ToString.Trim = "Nessun Iscritto" Then
            MessageBox.Show(LM.T("Categorie non presenti."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Else
            MsgBoxEx.Show(LM.T("Errore Caricamento: file non valido."), LM.T("Errore"), MessageBoxButtons.OK, ExtendedMessageBoxIcon.Warning)
        End If
        Return False

    End Function

    ''' <summary>
    ''' Copies one result person into a new athlete, fills times and splits, and adds it to the race
    ''' before returning it.
    ''' </summary>
    Private Function AddAtleta(person As IofResultPerson, iof As IofResult, gara As DatiGara) As DatiAtleta
        Dim aAth As New DatiAtleta

        aAth.Nome = person.Given
        aAth.Cognome = person.Family
        aAth.Nazione = person.Nationality
        ' Missing nationality, for the athlete or the club, defaults to "ITA".
        If String.IsNullOrEmpty(aAth.Nazione) Then aAth.Nazione = "ITA"
        aAth.Pettorale = Evnovo.Utils.Instance.ConvertTo(person.Bib, 0)
        aAth.WRE = person.IofId
        aAth.CalleRo = Evnovo.Utils.Instance.ConvertTo(person.ControlCard, 0)
        aAth.Tessera = person.Id
        aAth.Situazione = GetResultStatus(person.Status)
        aAth.Societa = person.Organisation.Name
        aAth.CodiceSocieta = Evnovo.Utils.Instance.ConvertTo(person.Organisation.Id, 0)
        aAth.NazioneSocieta = person.Organisation.Country
        If String.IsNullOrEmpty(aAth.NazioneSocieta) Then aAth.NazioneSocieta = "ITA"
        ' Start and finish are stored relative to the race start time from the file, and the total
        ' time is then computed from them against the race.
        aAth.TempoPartenza = (person.StartTime - iof.StartTime)
        aAth.TempoArrivo = (person.FinishTime - iof.StartTime)
        aAth.CalcolaTempoTotale(gara)

        Dim p As Integer
        ' Split codes and times are stored in punch order from index 0; NumeroPunti ends up as the
        ' number of splits, zero when there are none.
        For Each aSplit In person.SplitTimes
            aAth.CodicePunto(p) = aSplit.Code
            aAth.TempoSplit(p) = aSplit.[Time]
            p += 1
        Next
        aAth.NumeroPunti = p

        gara.AddAtleta(aAth)

        Return aAth
    End Function

    ''' <summary>
    ''' Maps IOF statuses to local situations: Cancelled and DidNotFinish both become RIT,
    ''' DidNotStart and any unlisted status become PAR.
    ''' </summary>
    Private Function GetResultStatus(type As IofResultStatus) As Enums.TypeSituazione
        Select Case type
            Case IofResultStatus.Cancelled
                Return Enums.TypeSituazione.RIT
            Case IofResultStatus.Disqualified
                Return Enums.TypeSituazione.SQU
            Case IofResultStatus.DidNotFinish
                Return Enums.TypeSituazione.RIT
            Case IofResultStatus.OverTime
                Return Enums.TypeSituazione.FTM
            Case IofResultStatus.MissingPunch
                Return Enums.TypeSituazione.MAN
            ' A status of -1 is passed through as -1 instead of falling into the PAR default.
            Case CType(-1, IofResultStatus)
                Return CType(-1, Enums.TypeSituazione)
            Case IofResultStatus.Active
                Return Enums.TypeSituazione.GAR
            Case IofResultStatus.DidNotStart
                Return Enums.TypeSituazione.PAR
            Case IofResultStatus.OK
                Return Enums.TypeSituazione.CLA
            Case Else
                Return Enums.TypeSituazione.PAR
        End Select
    End Function

End Class
