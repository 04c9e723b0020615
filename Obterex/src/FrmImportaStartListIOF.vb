' Imports an IOF 3.0 XML start list into the current race held by MyEngine, matching each listed
' person to an existing athlete either by bib or by given and family name. The import button picks
' the file if none was passed in, runs Importa, advances the race state and marks the main file as
' modified. Importa can also create missing athletes, categories and a placeholder course,
' depending on the check boxes. It then reports the totals in a log window when there are
' warnings, or in a message box otherwise.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Evnovo.Utils
Imports Evnovo.Windows
Imports Obterex.Impex

Public Class FrmImportaStartListIOF
   Private ReadOnly Property Gara As DatiGara
      Get
         Return MyEngine.Instance.Gara
      End Get
   End Property
   ''' <summary>
   ''' Path of the start list; when a constructor supplies it, the import button skips the file
   ''' dialog and uses it directly.
   ''' </summary>
   Private PercorsoFile As String = Nothing
   Private FileStaffetta As Boolean = False
   ''' <summary>
   ''' Passed to the importer and compared with the value cast from -1 to decide the icon, title,
   ''' short-name check box visibility and club name normalization.
   ''' </summary>
   Private IofType As IofExtension = Nothing

   Sub New(ByVal type As IofExtension)

      ' La chiamata è richiesta da Progettazione Windows Form
      InitializeComponent()

      ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
      Me.IofType = type
      SetIcon(type)
   End Sub

   ''' <summary>
   ''' Supplies the file up front, so cmdImporta_Click does not ask the user for one.
   ''' </summary>
   Sub New(ByVal file As String, ByVal staffette As Boolean, ByVal type As IofExtension)

      ' La chiamata è richiesta da Progettazione Windows Form
      InitializeComponent()

      ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent()
      PercorsoFile = file
      FileStaffetta = staffette
      IofType = type
      SetIcon(type)
   End Sub

   ''' <summary>
   ''' The icon and title change only for the type equal to the value cast from -1, and any failure
   ''' loading the resource is ignored, so the designer defaults stay.
   ''' </summary>
   Private Sub SetIcon(ByVal type As IofExtension)
      If type = CType(-1, IofExtension) Then
         Try
            Icon = Evnovo.Image.ImgLib.GetResIcon(Me.GetType().Assembly, "Obterex.fiso.ico")
            Text = LM.T("Importa Iscrizioni")
         Catch ex As Exception

         End Try
      End If
   End Sub

   Private Sub cmdImporta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImporta.Click
      ' The chosen path is stored in the field, so it is kept for the rest of the form's life.
      If String.IsNullOrEmpty(PercorsoFile) Then
         Dim dialog As New OpenFileDialog
         dialog.Filter = LM.T("StartList IOF 3.0 (*.xml)|*.xml")
         If dialog.ShowDialog<>DialogResult.OK Then Return
         PercorsoFile = dialog.FileName
      End If
      Try
         If FileStaffetta Then
         Else
            Importa(PercorsoFile, chkImportaDaNomeBreve.Checked, IofType)
         End If
         ' The race state only ever moves forward here, and only if the race holds at least one
         ' athlete after the import.
         If Gara.StatoGara < TypeStatoGara.AtletiInseriti AndAlso Gara.Atleti.Count > 0 Then
            Gara.StatoGara = TypeStatoGara.AtletiInseriti
         End If
         frmMain.Instance.ModificaFile()
      Catch ex As Exception
         MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
      End Try
      ' The form closes whether the import succeeded, failed with an exception or stopped at the
      ' athlete limit.
      Me.Close()
   End Sub

   ''' <summary>
   ''' Walks every person of every class in the parsed start list, and only persons that pass both
   ''' the athlete and the category checks count as imported times.
   ''' </summary>
   Private Sub Importa(ByVal file As String, ByVal nomeBreve As Boolean, ByVal type As IofExtension)
      Dim d = ImportIof30.Instance.ImportStartList(file, type)

      Dim tipo = CType(-1, TypeImportaIscrizioni)
      If optPettorale.Checked Then
         tipo = CType(-1, TypeImportaIscrizioni)
      ElseIf optNomi.Checked Then
         tipo = CType(-1, TypeImportaIscrizioni)
      End If
      Dim err As New List(Of DatiErrore)
      Dim cats As New List(Of String)
      Dim count As Integer = 0
      Dim creataCategoria As Boolean = False
      Dim creatiAtleti As Integer = 0
      For Each cls In d
         For Each person In cls.Athletes
            Dim datiAtleta As DatiAtleta = Nothing
            Dim gareSu2 As Boolean = False
            Dim nuovo As Boolean = False
            ' An existing athlete is reused and only their start time is updated; with the check
            ' box off, unknown persons are silently skipped and are not reported.
            datiAtleta = GetAtletaEsistente(person)
            If datiAtleta Is Nothing Then
               If chkCreaAtletiMancanti.Checked Then
                  datiAtleta = GetAtleta(person, nomeBreve, type)
                  nuovo = True
               Else
                  Continue For
               End If
            End If
            If datiAtleta Is Nothing Then Continue For
            ' The category is looked up after GetAtleta may already have mapped it from the short
            ' name, so the lookup uses the final category name.
            Dim catAtleta = Gara.GetCategoria(datiAtleta.Categoria)
            If catAtleta Is Nothing Then
               If chkCreaCategorie.Checked Then
                  catAtleta = CreaCategoria(datiAtleta.Categoria, person.ClassId)
                  ' A new category whose fee is not positive raises one shared warning telling the
                  ' user to set fees and recalculate.
                  If catAtleta.Quota <= 0 Then creataCategoria = True
               Else
                  ' Each missing category name is collected once, and the athlete is skipped
                  ' without being added or counted.
                  If Not cats.Contains(datiAtleta.Categoria) Then cats.Add(datiAtleta.Categoria)
                  Continue For
               End If
            End If
            ' Start times are stored relative to the race start; a person starting five minutes
            ' after the race start gets a value five minutes long.
            datiAtleta.TempoPartenza = person.StartTime - Gara.TempoPartenza
            If nuovo Then
               Gara.AddAtleta(datiAtleta)
               creatiAtleti += 1
            End If
            ' The limit is checked after adding, so the athlete that goes past MaxAtleti stays in
            ' the race, and the early return skips the summary report.
            If Gara.Atleti.Count > MaxAtleti Then
               MsgBox(LM.T("Impossibile inserire ulteriori concorrenti."), MsgBoxStyle.Exclamation, LM.T("Iscrizioni"))
               Return
            End If
            count += 1
         Next person
      Next cls
      For Each cat In cats
         err.Add(New DatiErrore(TypeErrore.Errore, LM.T("Categoria Mancante '{0}'", cat)))
      Next
      If creataCategoria Then
         err.Add(New DatiErrore(TypeErrore.Errore, LM.T("Sono state create nuove categorie in automatico, occorre modificare la quota d'iscrizione e fare 'Ricalcola Quote'")))
      End If
      If creatiAtleti > 0 Then
         err.Add(New DatiErrore(TypeErrore.Errore, LM.T("Atleti aggiunti: {0}", creatiAtleti)))
      End If
      ' Any warning, including the count of added athletes, switches the report from a message box
      ' to the log window, with this total appended as an info line.
      Dim sMsgFine As String = LM.T("Importati '{0}' tempi", count)
      If err.Count > 0 Then
         err.Add(New DatiErrore(TypeErrore.Info, sMsgFine))
         Dim l As New FrmLog(err)
         l.ShowDialog()
      Else
         System.Windows.Forms.MessageBox.Show(sMsgFine, LM.T("Importazione IOF"), MessageBoxButtons.OK, MessageBoxIcon.Information)
      End If
   End Sub

   Private Sub ImportaStaffette(ByVal file As String, ByVal cancella As Boolean, ByVal rimuoviManuali As Boolean, caricadati As Boolean, ByVal nomeBreve As Boolean, ByVal type As IofExtension)

   End Sub

   ''' <summary>
   ''' Linear scan where the first match wins; bibs are compared as text, and names use a
   ''' case-sensitive String.Compare on both given and family name.
   ''' </summary>
   Private Function GetAtletaEsistente(ByVal person As Impex.IofPersonStart) As DatiAtleta
      For Each atl In Gara.Atleti.Values
         If optPettorale.Checked Then
            If atl.Pettorale.ToString = person.Bib Then Return atl
         Else
            If String.Compare(atl.Nome, person.Given) <> 0 Then Continue For
            If String.Compare(atl.Cognome, person.Family) <> 0 Then Continue For
            Return atl
         End If
      Next
      Return Nothing
   End Function

   ''' <summary>
   ''' Builds a new athlete without adding it to the race.
   ''' </summary>
   Private Function GetAtleta(ByVal person As Impex.IofPersonStart, ByVal nomeBreve As Boolean, ByVal extension As Impex.IofExtension) As DatiAtleta
      Dim a As New DatiAtleta
      a.Nome = person.Given
      a.Cognome = person.Family
      a.Tessera = person.Id
      a.Categoria = person.Class
      a.Data = person.Date
      ' With short-name import, ClassId is looked up among the race's categories; if none matches,
      ' the class name from the file is kept.
      If nomeBreve Then
         Dim cat = Gara.GetCategoriaFromNomeBreve(person.ClassId)
         If cat IsNot Nothing Then
            a.Categoria = cat.Nome
         End If
      End If
      a.Nazione = person.Nationality
      ' Nationality falls back to the organisation's country, and the club country falls back to
      ' "ITA".
      If person.Nationality = "" Then a.Nazione = person.Organisation.Country

      a.Societa = person.Organisation.Name
      If extension = CType(-1, IofExtension) Then
         a.Societa = Helpers.Instance.NormalizzaNomeSocieta(a.Societa)
      End If
      ' Club code and control card are converted with 0 as the fallback value.
      a.CodiceSocieta = Evnovo.Utils.Instance.ConvertTo(person.Organisation.Id, 0)
      a.NazioneSocieta = person.Organisation.Country
      If String.IsNullOrEmpty(a.NazioneSocieta) Then a.NazioneSocieta = "ITA"
      a.WRE = person.IofId
      a.CalleRo = Evnovo.Utils.Instance.ConvertTo(person.ControlCard, 0)
      ' A zero card on a timing system at or above SportIdent sets Noleggio0.
      If a.CalleRo = 0 AndAlso Gara.Sistema >= TypeSistema.SportIdent Then
         a.Noleggio0 = True
      End If
      ' The caller adds the athlete to the event once its category exists.
      Return a
   End Function

   ''' <summary>
   ''' Fills date, nationality, sex and agonist flag from the athlete lists by membership number,
   ''' defaulting the nation to "ITA"; WRE is only filled when empty, so a value from the file wins.
   ''' </summary>
   Private Sub CaricaDati(ByVal tessera As String, ByVal atleta As DatiAtleta, ByVal nazione As String)
      If String.IsNullOrEmpty(nazione) Then nazione = "ITA"
      Dim el = Managers.Elenchi.Instance.GetAtleta(tessera, nazione)
      If el IsNot Nothing Then
         atleta.Data = el.Data
         atleta.Nazione = el.Nazione
         atleta.Sesso = el.GetSesso
         atleta.Agonista = el.Agonista
         If String.IsNullOrEmpty(atleta.WRE) Then atleta.WRE = el.Iof
      End If
   End Sub

   Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
      Me.Close()
   End Sub

   ''' <summary>
   ''' The short name comes from the file's class id when present, otherwise it is generated by
   ''' FisoWeb from the category.
   ''' </summary>
   Private Function CreaCategoria(ByVal nome As String, ByVal nomebreve As String) As DatiCategoria
      Dim cat As New DatiCategoria
      cat.Nome = nome
      If String.IsNullOrEmpty(nomebreve) Then
         cat.NomeBreve = Managers.FisoWeb.Instance.GetNomeBreve(cat)
      Else
         cat.NomeBreve = nomebreve
      End If
      ' The category is tied to the first existing course; in a race with no courses, a temporary
      ' course is created first so the category always has one.
      If Gara.Percorsi.Count > 0 Then
         cat.Percorso = Gara.Percorsi.Values(0).Nome
      Else
         Dim per As New DatiPercorso
         per.Nome = LM.T("Temporaneo")
         cat.Percorso = per.Nome
         Gara.AddPercorso(per)
      End If
      Gara.AddCategoria(cat)
      Return cat
   End Function

   Private Sub FrmImportaStartListIOF_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      LM.Translate(Me)
      ' The short-name option only applies to the same IOF type that SetIcon checks for.
      chkImportaDaNomeBreve.Visible = (IofType = CType(-1, IofExtension))
   End Sub

   Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested

   End Sub

End Class
