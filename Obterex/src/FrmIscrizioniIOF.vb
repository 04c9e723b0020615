Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exceptions
Imports Evnovo.Windows
Imports Obterex.Impex

''' <summary>
''' Entries from an IOF 3.0 EntryList: one athlete per PersonEntry or, for relays, one team per
''' TeamEntry with its members in leg order. What is taken in is marked ImportIOF, so a later
''' import can clear it first.
''' </summary>
Public Class FrmIscrizioniIOF
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Private PercorsoFile As String = Nothing
    Private FileStaffetta As Boolean = False
    Private IofType As IofExtension

    Sub New(ByVal type As IofExtension)
        InitializeComponent()
        IofType = type
    End Sub

    Sub New(ByVal file As String, ByVal staffette As Boolean, ByVal type As IofExtension)
        InitializeComponent()
        PercorsoFile = file
        FileStaffetta = staffette
        IofType = type
    End Sub

    Private Sub FrmIscrizioniIOF_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        If FileStaffetta Then Text = LM.T("Importa Iscrizioni Staffette IOF")
        chkRimuoviManuali.Enabled = chkCancella.Checked
    End Sub

    Private Sub chkCancella_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles chkCancella.CheckedChanged
        chkRimuoviManuali.Enabled = chkCancella.Checked
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        ' The file is asked for only when the constructor did not supply one.
        If String.IsNullOrEmpty(PercorsoFile) Then
            Dim dialog As New OpenFileDialog
            dialog.Filter = LM.T("EntryList IOF 3.0 (*.xml)|*.xml")
            If dialog.ShowDialog() <> DialogResult.OK Then Return
            PercorsoFile = dialog.FileName
        End If
        Dim err As New List(Of DatiErrore)
        Dim n As Integer = 0
        Try
            If FileStaffetta Then
                ImportaStaffette(PercorsoFile, err, n)
            Else
                Importa(PercorsoFile, err, n)
            End If
        Catch ex As MaxAtletiException
            err.Add(New DatiErrore(TypeErrore.Errore, LM.T("Impossibile inserire ulteriori concorrenti.")))
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Close()
            Return
        End Try
        If n > 0 AndAlso Gara.StatoGara < TypeStatoGara.AtletiInseriti Then Gara.StatoGara = TypeStatoGara.AtletiInseriti
        frmMain.Instance.ModificaFile()
        MostraEsito(err, LM.T("Importati {0} atleta/i.", n), Text)
        Close()
    End Sub

    ''' <summary>
    ''' The file is read before anything is cleared, so a file that is refused changes nothing.
    ''' </summary>
    Private Sub Importa(ByVal file As String, ByVal err As List(Of DatiErrore), ByRef n As Integer)
        Dim entries = ImportIof30.Instance.ImportEntryList(file, IofType)
        If chkCancella.Checked Then
            For Each a In Gara.Atleti.Values.ToList()
                If a.ImportIOF OrElse chkRimuoviManuali.Checked Then Gara.CancellaAtleta(a)
            Next
        End If
        For Each p In entries
            Dim a = NuovoAtleta(p, p.Class, p.ClassId, err)
            If a Is Nothing Then Continue For
            If p.Quota > 0 Then
                a.Quota = p.Quota
                a.QuotaManuale = True
            End If
            ' The Fiso file gives the requested start as P (early) or T (late).
            If p.PT = "P" Then a.ModGriglia = TypeGriglia.Presto
            If p.PT = "T" Then a.ModGriglia = TypeGriglia.Tardi
            SetIscrizioni(a, p.Races)
            Gara.AddAtleta(a)
            n += 1
        Next
    End Sub

    Private Sub ImportaStaffette(ByVal file As String, ByVal err As List(Of DatiErrore), ByRef n As Integer)
        Dim teams = ImportIof30.Instance.ImportEntryListTeam(file, IofType)
        If chkCancella.Checked Then
            For Each s In Gara.Staffette.Values.ToList()
                If Not s.ImportIOF AndAlso Not chkRimuoviManuali.Checked Then Continue For
                For Each a In s.GetAtleti().ToList()
                    Gara.CancellaAtleta(a)
                Next
                Gara.Staffette.Remove(s.MyId)
            Next
        End If
        For Each t In teams
            Dim sta As New DatiStaffetta(Gara)
            sta.Nome = t.Name
            sta.ImportIOF = True
            For Each p In t.Persons
                Dim a = NuovoAtleta(p, t.Class, Nothing, err)
                If a Is Nothing Then Continue For
                Gara.AddAtleta(a)
                sta.Atleti.Add(a.MyId)
                n += 1
            Next
            If sta.Atleti.Count > 0 Then Gara.AddStaffetta(sta)
        Next
    End Sub

    ''' <summary>
    ''' Nothing when the class is not in the race and may not be created; it is then reported once.
    ''' </summary>
    Private Function NuovoAtleta(ByVal p As IofCompetitor, ByVal classe As String, ByVal classeId As String, ByVal err As List(Of DatiErrore)) As DatiAtleta
        Dim cat = CategoriaImport(Gara, classe, classeId, chkImportaDaNomeBreve.Checked, chkCreaCategorie.Checked, err)
        If cat Is Nothing Then Return Nothing
        Dim a As New DatiAtleta
        a.Nome = p.Given
        a.Cognome = p.Family
        a.Tessera = p.Id
        a.WRE = p.IofId
        a.Data = p.Date
        If p.Sex = "F" Then a.Sesso = TypeSesso.F
        If p.Sex = "M" Then a.Sesso = TypeSesso.M
        a.Categoria = cat.Nome
        a.Nazione = p.Nationality
        If p.Organisation IsNot Nothing Then
            a.Societa = p.Organisation.Name
            a.CodiceSocieta = Evnovo.Utils.Instance.ConvertTo(p.Organisation.Id, 0)
            a.NazioneSocieta = p.Organisation.Country
            If String.IsNullOrEmpty(a.NazioneSocieta) Then a.NazioneSocieta = "ITA"
            ' An empty nationality falls back to the organisation's country.
            If String.IsNullOrEmpty(a.Nazione) Then a.Nazione = p.Organisation.Country
        End If
        If IofType = IofExtension.Fiso Then a.Societa = Helpers.Instance.NormalizzaNomeSocieta(a.Societa)
        a.CalleRo = Evnovo.Utils.Instance.ConvertTo(p.ControlCard, 0)
        If chkCaricaDati.Checked AndAlso Not String.IsNullOrEmpty(a.Tessera) Then
            Dim el = Managers.Elenchi.Instance.GetAtleta(a.Tessera, If(String.IsNullOrEmpty(a.Nazione), "ITA", a.Nazione))
            If el IsNot Nothing Then
                a.Data = el.Data
                a.Sesso = el.GetSesso
                a.Agonista = el.Agonista
                If String.IsNullOrEmpty(a.WRE) Then a.WRE = el.Iof
            End If
        End If
        a.ImportIOF = True
        a.RicalcolaQuota(Gara)
        Return a
    End Function

    ''' <summary>
    ''' In a multi-day main race the entry's race numbers (1 = first day) pick the days entered; an
    ''' entry without numbers is entered for every day.
    ''' </summary>
    Private Sub SetIscrizioni(ByVal a As DatiAtleta, ByVal gare As List(Of Integer))
        If Not Gara.IsMain Then Return
        Dim giorni = MyEngine.Instance.Progetto.Gare
        For i = 0 To giorni.Count - 1
            If gare.Count = 0 OrElse gare.Contains(i + 1) Then a.Iscrizioni.Add(giorni(i).IdGara)
        Next
    End Sub

    ''' <summary>
    ''' The race's category for an imported class: by short name (the class id) when asked, else by
    ''' name. A missing one is created on the first course (a "Temporaneo" course when there is
    ''' none) when crea is set; otherwise it is reported once and Nothing is returned.
    ''' </summary>
    Friend Shared Function CategoriaImport(ByVal gara As DatiGara, ByVal nome As String, ByVal id As String, ByVal nomeBreve As Boolean, ByVal crea As Boolean, ByVal err As List(Of DatiErrore)) As DatiCategoria
        Dim cat As DatiCategoria = Nothing
        If nomeBreve AndAlso Not String.IsNullOrEmpty(id) Then cat = gara.GetCategoriaFromNomeBreve(id)
        If cat Is Nothing Then cat = gara.GetCategoria(nome)
        If cat IsNot Nothing Then Return cat
        If Not crea OrElse String.IsNullOrEmpty(nome) Then
            Dim msg = LM.T("Categoria Mancante '{0}'", nome)
            If Not err.Exists(Function(x) x.Messaggio = msg) Then err.Add(New DatiErrore(TypeErrore.Errore, msg))
            Return Nothing
        End If
        cat = New DatiCategoria
        cat.Nome = nome
        cat.NomeBreve = If(String.IsNullOrEmpty(id), nome, id)
        If gara.Percorsi.Count = 0 Then
            Dim per As New DatiPercorso
            per.Nome = LM.T("Temporaneo")
            gara.AddPercorso(per)
        End If
        cat.Percorso = gara.Percorsi.Values(0).Nome
        gara.AddCategoria(cat)
        Return cat
    End Function

    ''' <summary>
    ''' With warnings the outcome goes to the log, with the summary last; otherwise to a message.
    ''' </summary>
    Friend Shared Sub MostraEsito(ByVal err As List(Of DatiErrore), ByVal messaggio As String, ByVal titolo As String)
        If err.Count > 0 Then
            err.Add(New DatiErrore(TypeErrore.Info, messaggio))
            Dim l As New FrmLog(err)
            l.ShowDialog()
        Else
            MessageBox.Show(messaggio, titolo, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
