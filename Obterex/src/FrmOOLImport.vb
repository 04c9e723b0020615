Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exceptions
Imports Evnovo.Windows
Imports Obterex.Impex

''' <summary>
''' Entries from an Orienteering OnLine export (xml, or xls when xls is set). With several days
''' the chosen day takes only the entries ticked for it; in a multi-day main race each athlete is
''' entered for the days ticked. What is taken in is marked ImportOOL.
''' </summary>
Public Class FrmOOLImport
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Private ReadOnly PercorsoFile As String
    Private ReadOnly FileXls As Boolean
    Private Evento As OOLEvent

    Sub New(ByVal file As String, ByVal xls As Boolean)
        InitializeComponent()
        PercorsoFile = file
        FileXls = xls
    End Sub

    Private Sub FrmOOLImport_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Try
            If FileXls Then
                Evento = ImportOOL.Instance.ImportXLS(PercorsoFile, Gara)
            Else
                Evento = ImportOOL.Instance.Import(PercorsoFile, Gara)
            End If
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Close()
            Return
        End Try
        ' The service answers an error as a document with only its message.
        If Not String.IsNullOrEmpty(Evento.ErrorMessage) Then
            MessageBox.Show(Evento.ErrorMessage, LM.T("Orienteering OnLine"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Close()
            Return
        End If
        lblGara.Text = LM.T("{0}: {1} iscrizioni", Evento.CompetitionData.Name, Evento.Entries.Count)
        cmbGiorno.Items.Add(LM.T("Tutte"))
        For i = 1 To Evento.CompetitionData.Stages
            cmbGiorno.Items.Add(i)
        Next
        cmbGiorno.SelectedIndex = 0
    End Sub

    Private Sub cmdImporta_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdImporta.Click
        Dim err As New List(Of DatiErrore)
        Dim n As Integer = 0
        Dim giorno As Integer = cmbGiorno.SelectedIndex
        If chkCancella.Checked Then
            For Each a In Gara.Atleti.Values.ToList()
                If a.ImportOOL Then Gara.CancellaAtleta(a)
            Next
        End If
        Try
            For Each en In Evento.Entries
                ' Day 0 ("Tutte") takes every entry; a day takes only the entries ticked for it.
                If giorno > 0 AndAlso (en.Entries.Count < giorno OrElse Not en.Entries(giorno - 1)) Then Continue For
                Dim classe As OOLClass = Nothing
                Evento.Classes.TryGetValue(en.ClassId, classe)
                Dim cat = FrmIscrizioniIOF.CategoriaImport(Gara, If(classe Is Nothing, "", classe.Name), Nothing, False, chkCreaCategorie.Checked, err)
                If cat Is Nothing Then Continue For
                Dim a As New DatiAtleta
                a.Nome = en.FirstName
                a.Cognome = en.LastName
                a.Tessera = en.NationalId
                a.WRE = en.WreId
                a.CalleRo = en.ChipNumber
                If en.YearOfBirth > 0 Then a.Data = New DateTime(en.YearOfBirth, 1, 1)
                a.Categoria = cat.Nome
                Dim club As OOLClub = Nothing
                If Evento.Clubs.TryGetValue(en.ClubId, club) Then
                    a.Societa = club.Name
                    a.CodiceSocieta = club.Id
                    Dim paese As OOLCountry = Nothing
                    If Evento.Countries.TryGetValue(club.CountryId, paese) Then
                        a.NazioneSocieta = paese.ShortName
                        a.Nazione = paese.ShortName
                    End If
                End If
                a.ImportOOL = True
                a.RicalcolaQuota(Gara)
                If en.CustomEntryFee > 0 Then
                    a.Quota = en.CustomEntryFee
                    a.QuotaManuale = True
                End If
                If Gara.IsMain Then
                    Dim giorni = MyEngine.Instance.Progetto.Gare
                    For i = 0 To Math.Min(giorni.Count, en.Entries.Count) - 1
                        If en.Entries(i) Then a.Iscrizioni.Add(giorni(i).IdGara)
                    Next
                End If
                Gara.AddAtleta(a)
                n += 1
            Next
        Catch ex As MaxAtletiException
            err.Add(New DatiErrore(TypeErrore.Errore, LM.T("Impossibile inserire ulteriori concorrenti.")))
        End Try
        If n > 0 AndAlso Gara.StatoGara < TypeStatoGara.AtletiInseriti Then Gara.StatoGara = TypeStatoGara.AtletiInseriti
        frmMain.Instance.ModificaFile()
        FrmIscrizioniIOF.MostraEsito(err, LM.T("Importati {0} atleta/i.", n), Text)
        Close()
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdChiudi.Click
        Close()
    End Sub

End Class
