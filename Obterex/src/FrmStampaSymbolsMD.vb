' Lets the user attach one symbols file to each race of a multi-race project and print description
' lists for athletes. The grid has one row per entry of Progetto.Gare, in the same order. That row
' index is reused as a race index when files are opened, when entries are built and when paths are
' saved back to GaraMain.FilesSymbols on closing. Printing first checks the files and the chosen
' company. It then builds FileStampa entries per athlete and race, hands them to
' LDStampa.StampaListe and opens the file it produces.
Imports Obterex.Engine.Utils
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Symbols

Public Class FrmStampaSymbolsMD

  Private ReadOnly Property Gara() As DatiGara
    Get
      Return MyEngine.Instance.Gara
    End Get
  End Property

  Private ReadOnly Property Gare() As List(Of DatiGaraHeader)
    Get
      Return MyEngine.Instance.Progetto.Gare
    End Get
  End Property

  Private ReadOnly Property GaraMain() As DatiMultiGara
    Get
      Return MyEngine.Instance.Progetto.GaraMain
    End Get
  End Property

  ''' <summary>
  ''' Adds rows without clearing the grid, so it is meant to run once, from Load. Column 0 holds the
  ''' one-based race number and column 1 the stored path, or an empty string when none is stored.
  ''' Column 2 holds the "..." cell that CellClick reacts to.
  ''' </summary>
  Private Sub CaricaGliglia()
    For Each garaHeader In MyEngine.Instance.Progetto.Gare
      Dim idx As Integer = Griglia.Rows.Add()
      Griglia.Item(0, idx).Value = (idx + 1).ToString
      If MyEngine.Instance.Progetto.GaraMain.FilesSymbols.ContainsKey(garaHeader.IdGara) Then
        Griglia.Item(1, idx).Value = MyEngine.Instance.Progetto.GaraMain.FilesSymbols(garaHeader.IdGara)
      Else
        Griglia.Item(1, idx).Value = ""
      End If
      Griglia.Item(2, idx).Value = "..."
    Next
    Griglia.RefreshEdit()
  End Sub

  Private Sub cmdSocieta_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSocieta.Click
    Dim form As New FrmSocietaEx
    If form.ShowDialog() = Windows.Forms.DialogResult.OK Then
      Me.txtSocieta.Text = form.Societa.ToString
      Me.Societa = form.Societa
      Me.optStampaSocieta.Checked = True
    End If
    form.Dispose()
  End Sub

  Private Sub FrmStampaSymbols_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    LM.Translate(Me)

    CaricaGliglia()
  End Sub

  Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
    Me.DialogResult = Windows.Forms.DialogResult.Cancel
  End Sub

  ''' <summary>
  ''' Set only by the company picker; it must be non-Nothing when optStampaSocieta is checked.
  ''' </summary>
  Public Societa As DatiSocieta = Nothing

  Private Sub cmdStampa_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdStampa.Click

    Dim mainForm = frmMain.Instance
    mainForm.ModificaFile()

    Dim errors As List(Of DatiErrore)

    ' Every row needs an existing file, and an empty path fails File.Exists. The first bad row
    ' stops printing, and its one-based number is shown, e.g. row index 1 is reported as race 2.
    For i As Integer = 0 To Griglia.Rows.Count - 1
      If Not IO.File.Exists(Griglia.Item(1, i).Value) Then
        MessageBox.Show(LM.T("Selezionare un file Obterex Symbols (Gara {0})", i + 1), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Return
      End If
    Next

    ' Company mode with no company chosen only shows a message; nothing is printed.
    If Me.optStampaSocieta.Checked AndAlso
      Me.Societa Is Nothing Then
      MessageBox.Show(LM.T("Selezionare una società"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
    Else
      errors = Stampa()

      If errors.Count > 0 Then
        Dim log As New FrmLog(errors)
        log.ShowDialog()
        log.Dispose()
      End If
    End If
  End Sub

  ''' <summary>
  ''' Opens the files in row order, so fls(i) lines up with Gare(i) in AddFiles. A category of the
  ''' current Gara with no class of the same name in a file adds only a warning, and printing goes
  ''' on.
  ''' </summary>
  Private Function Stampa() As List(Of DatiErrore)

    Dim mainForm = frmMain.Instance
    mainForm.CopiaTempiPartenza()

    Dim errors As New List(Of DatiErrore)
    Dim fls As New List(Of FileSymbols)

    Dim symbolsFile As FileSymbols
    For i As Integer = 0 To Griglia.Rows.Count - 1
      symbolsFile = New FileSymbols
      symbolsFile.ApriFile(Griglia.Item(1, i).Value)
      fls.Add(symbolsFile)
    Next

    For gar = 0 To fls.Count - 1
      Dim SymbolsF As FileSymbols = fls(gar)
      For Each category As DatiCategoria In Gara.Categorie.Values
        Dim cat As DatiCategoriaLista = Nothing
        For Each Categoria As DatiCategoriaLista In SymbolsF.Classes
          If Categoria.Name = category.Nome Then
            cat = Categoria
            Exit For
          End If
        Next

        If cat Is Nothing Then
          errors.Add(New DatiErrore(TypeErrore.Warning, LM.T("Categoria '{0}' mancante nel file Symbols gara '{1}'.", category.Nome, gar + 1)))
        End If
      Next
    Next

    Dim files As New List(Of FileStampa)

    ' With chkUnaPerPagina, the last entry added so far gets NewPage after each company. If a
    ' company adds nothing, the flag lands again on the previous company's last entry.
    If Me.optStampaSocieta.Checked Then
      AddFiles(Gara.GetAtletiSocieta(Me.Societa), files, fls)
    Else
      For Each soc In Gara.GetSocietaIscritte
        AddFiles(Gara.GetAtletiSocieta(soc), files, fls)
        If chkUnaPerPagina.Checked And files.Count > 0 Then
          files(files.Count - 1).NewPage = True
        End If
      Next
    End If

    Dim boxSize As Double
    ' The spinner value is divided by ten, e.g. 25 gives a box size of 2.5.
    boxSize = Me.udBoxSize.Value / 10

    Dim fileName As String = Symbols.LDStampa.Instance.StampaListe(files, TypeLista.Normal, "", boxSize)
    If IO.File.Exists(fileName) Then
      OpenLink(fileName)
    End If
    Return errors
  End Function

  ''' <summary>
  ''' An athlete gets an entry for a race only when all of these hold: registered for it, has a
  ''' start for it, has a category in that race's file, and that category's course is found. So one
  ''' athlete can yield from zero up to fls.Count entries.
  ''' </summary>
  Private Sub AddFiles(list As List(Of DatiAtleta), files As List(Of FileStampa), fls As List(Of FileSymbols))
    For Each atleta In list
      If atleta.Partenze Is Nothing Then Continue For

      Dim used As Boolean
      Dim idPartenza As Integer
      Dim gaSym As FileSymbols
      Dim Category As DatiCategoriaLista
      Dim infoLista As DatiPercorsoLista

      used = False
      For gar = 0 To fls.Count - 1
        idPartenza = Gare(gar).IdGara
        If Not atleta.Iscrizioni.Contains(idPartenza) Then
          Continue For
        End If
        If Not atleta.Partenze.ContainsKey(idPartenza) Then
          Continue For
        End If

        gaSym = fls(gar)
        Category = gaSym.GetCategoria(atleta.Categoria)
        If Category Is Nothing Then
          Continue For
        End If

        infoLista = gaSym.GetPercorso(Category.Course)
        If infoLista Is Nothing Then
          Continue For
        End If
        Dim newFile As New FileStampa
        newFile.Atleta = atleta
        newFile.Categoria = atleta.Categoria
        newFile.Length = infoLista.Lenght
        newFile.Climb = infoLista.Climb
        newFile.Points = infoLista.GetPoints(gaSym.Points)
        ' A start of -1 seconds prints as a placeholder instead of a time.
        If atleta.Partenze(idPartenza).Seconds = -1 Then
          newFile.TempoPartenza = "--:--:--"
        Else
          newFile.TempoPartenza = Engine.Utils.Instance.TsToString(atleta.Partenze(idPartenza), False)
        End If

        newFile.Copie = 1

        newFile.Description = gaSym.Description
        newFile.UsaListType = True
        newFile.ListType = gaSym.ListType
        newFile.UseText = Category.UseText
        files.Add(newFile)

        used = True
      Next

      ' With chkUnAtletaPerPagina, the flag goes on the athlete's last entry, so the next athlete
      ' starts a new page.
      If chkUnAtletaPerPagina.Checked AndAlso used Then
        files(files.Count - 1).NewPage = True
      End If
    Next
  End Sub

  ''' <summary>
  ''' Walks only the Normal points of p2, in order, and matches each code to the same position in
  ''' p1.SequenzaPunti. More Normal points than p1.NumeroPunti, or any code that differs, gives
  ''' False. Extra points left over in p1 still give True.
  ''' </summary>
  Private Function ControlloPercorso(p1 As DatiPercorso, p2 As DatiPercorsoLista, fl As FileSymbols) As Boolean
    If p1 Is Nothing Then Return False
    If p2 Is Nothing Then Return False


    Dim idx As Integer
    idx = 0
    For Each pp As DatiPunto In p2.GetPoints(fl.Points)
      Select Case pp.Type
        Case TypePunto.Normal
          If idx >= p1.NumeroPunti Then
            Return False
          End If

          ' String.Compare returns zero on equal codes, so any non-zero result counts as a
          ' mismatch.
          If String.Compare(pp.Code, p1.SequenzaPunti(idx).ToString) Then
            Return False
          End If
          idx += 1
      End Select
    Next
    Return True
  End Function

  Private Sub Griglia_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles Griglia.CellClick
    ' A RowIndex of -1 comes from the header row, and clicks outside column 2 are ignored too.
    If e.ColumnIndex <> 2 OrElse e.RowIndex < 0 Then
      Exit Sub
    End If

    Dim [of] As New OpenFileDialog
    [of].Filter = LM.T("Liste Descrittive Obterex (*.ld3)|*.ld3")
    If [of].ShowDialog = Windows.Forms.DialogResult.OK Then
      Griglia.Item(1, e.RowIndex).Value = [of].FileName
    End If
  End Sub

  Private Sub FrmStampaSymbolsMD_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    ' Writes each row's path under that race's IdGara, adding a new key or replacing the old one.
    ' Empty paths are saved as well.
    For i As Integer = 0 To MyEngine.Instance.Progetto.Gare.Count - 1
      Dim garaHeader = MyEngine.Instance.Progetto.Gare(i)
      MyEngine.Instance.Progetto.GaraMain.FilesSymbols(garaHeader.IdGara) = Griglia.Item(1, i).Value
    Next
    Dim mainForm = frmMain.Instance
    mainForm.ModificaFile()
  End Sub
End Class
