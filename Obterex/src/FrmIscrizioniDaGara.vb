' A two-step wizard copies athlete entries from another competition file into the competition
' currently open in the engine. The first step loads the chosen source file. The second step
' either matches categories by name or applies rules that send a range of finishing positions in a
' source category to a destination category. On finish, each athlete is copied into the current
' competition, and problems are gathered as warnings and shown in a log window. GaraSorgente must
' be loaded before the rule grid is built, because the grid's editors list its categories.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Evnovo.Vb
Imports Evnovo.Windows

Public Class FrmIscrizioniDaGara
    ''' <summary>
    ''' Set only by cmdAvanti after a successful load; the grid editors, rule creation and the
    ''' import all read it.
    ''' </summary>
    Private GaraSorgente As DatiGara
    ''' <summary>
    ''' Backing store for the grid; buttons edit it directly and then refresh the grid. List order
    ''' matters, because GetCategoria uses the first rule that matches.
    ''' </summary>
    Private RegoleList As List(Of RegolaIscrizioni) = New List(Of RegolaIscrizioni)
    Private RegoleBindingList As DevAge.ComponentModel.BoundList(Of RegolaIscrizioni)

    ''' <summary>
    ''' Destination competition: whatever the engine holds when it is read.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    ''' <summary>
    ''' Called on every entry into step two, so a new binding wraps the same RegoleList and rules
    ''' from an earlier source file remain. Adding and deleting rows in the grid is disabled, so
    ''' rows change only through the buttons.
    ''' </summary>
    Private Sub CaricaLista()
        RegoleBindingList = New DevAge.ComponentModel.BoundList(Of RegolaIscrizioni)(RegoleList)
        RegoleBindingList.AllowDelete = False
        RegoleBindingList.AllowEdit = True
        RegoleBindingList.AllowNew = False

        LoadGrid(GridRegole)

        GridRegole.DataSource = RegoleBindingList
    End Sub
    Private Sub LoadGrid(ByVal grid As SourceGrid.DataGrid)
        ' Columns are cleared first because this runs again each time step two is entered, and the
        ' editors must reflect the current source file.
        grid.Columns.Clear()

        grid.Columns.Add("CategoriaSorgente", LM.T("Cat. Da Importare"), GridEditors.Instance.CreaEditor(GaraSorgente.Categorie.Values)).Width = 120
        ' Start and Finish are inclusive position bounds, compared in GetCategoria.
        grid.Columns.Add("Start", LM.T("Da"), GetType(Integer)).Width = 60
        grid.Columns.Add("Finish", LM.T("A"), GetType(Integer)).Width = 60
        grid.Columns.Add("CategoriaDestinazione", LM.T("Cat. Destinazione"), GridEditors.Instance.CreaEditor(Gara.Categorie.Values)).Width = 120
    End Sub

    ''' <summary>
    ''' Any failure is reported to the user and turned into Nothing, which cmdAvanti takes as a
    ''' signal to stay on step one.
    ''' </summary>
    Private Function CaricaGara(ByVal file As String) As DatiGara
        Try
            Dim prg As DatiProgetto = New DatiProgetto
            prg.Apri(file)
            Return prg.Gara
        Catch ex As Exception
            MsgBoxEx.ShowException(LM.T("Errore apertura gara."), ex)
            Return Nothing
        End Try
    End Function

    Private Sub FrmIscrizioniDaGara_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
        ' The two group boxes are stacked in the same place so that only one step shows at a time;
        ' AbilitaTasti reads which one is visible.
        Me.Width = 458
        GroupBox2.Left = GroupBox1.Left
        GroupBox2.Top = GroupBox1.Top
        GroupBox2.Visible = False
    End Sub

    Private Sub cmdAvanti_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAvanti.Click
        ' Acts only on step one; on step two the button is disabled anyway.
        If GroupBox1.Visible Then
            If IO.File.Exists(txtGara.Text) Then
                GaraSorgente = CaricaGara(txtGara.Text)
                If GaraSorgente Is Nothing Then Exit Sub
                GroupBox1.Visible = False
                GroupBox2.Visible = True
                AbilitaTasti()
                CaricaLista()
            Else
                MessageBox.Show(LM.T("Selezionare un file."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        End If
    End Sub

    Private Sub cmdBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBack.Click
        GroupBox1.Visible = True
        GroupBox2.Visible = False
        AbilitaTasti()
    End Sub

    Private Sub AbilitaTasti()
        If GroupBox1.Visible Then
            cmdAvanti.Enabled = True
            cmdBack.Enabled = False
            cmdFine.Enabled = False
        Else
            cmdAvanti.Enabled = False
            cmdBack.Enabled = True
            cmdFine.Enabled = True
        End If
    End Sub

    Private Sub cmdFine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdFine.Click
        ' Rule validation applies only when rules are in use; name matching needs none.
        If optUsaRegole.Checked AndAlso Not ControllaRegole() Then
            MessageBox.Show(LM.T("Verificare che sono stati inseriti tutti i dati correttamente."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If

        ' The confirmation is asked only if the destination already has athletes to lose.
        If chkCancella.Checked And Gara.Atleti.Count > 0 Then
            If MessageBox.Show(LM.T("Tutti gli atleti già inseriti verranno cancellati, continuare con l'importazione?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                Return
            End If
        End If

        ' The form closes after either the log or the success message, so the wizard runs once per
        ' opening.
        Dim log As List(Of DatiErrore) = ImportaAtleti(optUsaRegole.Checked, chkCancella.Checked)
        If log.Count > 0 Then
            Dim frm As FrmLog = New FrmLog(log)
            frm.ShowDialog()
        Else
            MessageBox.Show(LM.T("Iscrizioni Importate."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Me.Close()
    End Sub

    Private Sub cmdApri_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdApri.Click
        Dim dlg As New OpenFileDialog()

        dlg.Filter = "Gara Obterex (*.og4)|*.og4"
        dlg.ShowReadOnly = False
        dlg.FileName = ""
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtGara.Text = dlg.FileName
        End If
    End Sub

    Private Sub cmdNuova_Click(sender As System.Object, e As System.EventArgs) Handles cmdNuova.Click
        RegoleList.Add(New RegolaIscrizioni())
        GridRegole.Refresh()
    End Sub

    Private Sub cmdCancella_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancella.Click
        ' Selected rows are the bound RegolaIscrizioni objects, so removing them from RegoleList
        ' removes them from the grid after the refresh.
        Dim selected As Object() = GridRegole.SelectedDataRows
        For Each sel As RegolaIscrizioni In selected
            RegoleList.Remove(sel)
        Next
        GridRegole.Refresh()
    End Sub
    ''' <summary>
    ''' Checks only that every rule names both categories; the Start and Finish values are not
    ''' checked.
    ''' </summary>
    Private Function ControllaRegole() As Boolean
        For Each sel As RegolaIscrizioni In RegoleList
            If String.IsNullOrEmpty(sel.CategoriaSorgente) Then Return False
            If String.IsNullOrEmpty(sel.CategoriaDestinazione) Then Return False
        Next
        Return True
    End Function

    Private Function ImportaAtleti(ByVal usaregole As Boolean, ByVal cancella As Boolean) As List(Of DatiErrore)
        Dim errori As List(Of DatiErrore) = New List(Of DatiErrore)
        Dim categorieErrate As List(Of String) = New List(Of String)

        If usaregole Then
            ' The return value is discarded, so the call is made only for its effect on the source
            ' competition before GetCategoria reads each athlete's Posizione.
            For Each cat As DatiCategoria In GaraSorgente.Categorie.Values
                GaraSorgente.GetPosizioni(cat, False)
            Next
        End If

        If cancella Then
            ' The clearing happens only after validation and confirmation, so cancelling leaves
            ' the destination untouched.
            Gara.Atleti.Clear()
        End If

        For Each aa As DatiAtleta In GaraSorgente.Atleti.Values
            ' Vacant entries are never copied.
            If aa.Vacante Then Continue For
            Dim cc As DatiCategoria = GetCategoria(aa, usaregole, errori)
            If cc Is Nothing Then
                ' Without rules, each missing category name is recorded once, however many
                ' athletes it has. With rules, GetCategoria has already logged a warning for each
                ' unmatched athlete.
                If Not usaregole AndAlso Not categorieErrate.Contains(aa.Categoria) Then categorieErrate.Add(aa.Categoria)
            Else
                ' The athlete takes the destination category's name, which may differ from the
                ' source name when rules are used.
                Gara.AddAtleta(CopiaAtleta(aa, cc.Nome, chkPettorali.Checked))
            End If
        Next

        ' One warning is added per distinct missing category, after any warnings logged per
        ' athlete.
        For Each cat As String In categorieErrate
            errori.Add(New DatiErrore(Engine.Enums.TypeErrore.Warning, LM.T("Categoria '{0}' mancante nella gara di destinazione.", cat)))
        Next

        Return errori
    End Function
    Private Function GetCategoria(ByVal atleta As Obterex.Engine.Dati.DatiAtleta, ByVal usaRegole As Boolean, ByVal errori As List(Of DatiErrore)) As DatiCategoria
        ' By name: the source athlete's category name is looked up as is in the destination.
        If Not usaRegole Then
            Return Gara.GetCategoria(atleta.Categoria)
        Else
            ' The first rule, in list order, whose source category matches and whose range holds
            ' the position wins. Example: with rules A 1–3 to X and A 4–10 to Y, an athlete in A
            ' at position 5 fails the first rule (5 > 3) and goes to Y.
            For Each reg As RegolaIscrizioni In RegoleList
                If atleta.Categoria = reg.CategoriaSorgente Then
                    If atleta.Posizione < reg.Start Then Continue For
                    If atleta.Posizione > reg.Finish Then Continue For
                    Return Gara.GetCategoria(reg.CategoriaDestinazione)
                End If
            Next
            errori.Add(New DatiErrore(Engine.Enums.TypeErrore.Warning, LM.T("Categoria: {0} Nome: {1} Pos: {2} - Non Importato", atleta.Categoria, atleta.GetNome, atleta.Posizione)))
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' Builds a new athlete field by field rather than reusing the source object, which stays in
    ''' the source competition.
    ''' </summary>
    Private Function CopiaAtleta(ByVal source As DatiAtleta, ByVal categoria As String, ByVal copiaPettorale As Boolean) As DatiAtleta
        Dim res As DatiAtleta = New DatiAtleta

        res.Nome = source.Nome
        res.Cognome = source.Cognome
        res.Tessera = source.Tessera
        res.CalleRo = source.CalleRo
        res.CalleRo2 = source.CalleRo2
        res.Categoria = categoria
        res.CodiceSocieta = source.CodiceSocieta
        res.Societa = source.Societa
        res.Noleggio0 = source.Noleggio0
        res.Noleggio1 = source.Noleggio1
        res.Noleggio2 = source.Noleggio2
        res.Noleggio3 = source.Noleggio3
        res.Data = source.Data
        res.GSSIndividuale = source.GSSIndividuale
        res.Nazione = source.Nazione
        res.NazioneSocieta = source.NazioneSocieta
        ' The bib is copied only when requested; otherwise the new athlete keeps the default
        ' DatiAtleta gives it.
        If copiaPettorale Then
            res.Pettorale = source.Pettorale
        End If
        res.QuotaManuale = source.QuotaManuale
        res.Quota = source.Quota
        res.Sesso = source.Sesso
        res.Telefono = source.Telefono
        res.GPS = source.GPS
        res.WRE = source.WRE
        res.Mail = source.Mail
        ' After the fields are copied, the fee is recalculated against the destination
        ' competition's settings.
        res.RicalcolaQuota(Gara)

        Return res
    End Function

    Private Sub optUsaRegole_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optUsaRegole.CheckedChanged
        ' Rule editing controls are usable only while rule mode is selected.
        GridRegole.Enabled = optUsaRegole.Checked
        cmdNuova.Enabled = optUsaRegole.Checked
        cmdCancella.Enabled = optUsaRegole.Checked
        cmdCreaRegole.Enabled = optUsaRegole.Checked
    End Sub

    Private Sub cmdCreaRegole_Click(sender As System.Object, e As System.EventArgs) Handles cmdCreaRegole.Click
        ' Appends one rule per source category with only the source filled in. Existing rules are
        ' kept, and ControllaRegole rejects the new rules until each gets a destination.
        If MessageBox.Show(LM.T("Creare una regola per ogni categoria del file sorgente?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            For Each cc As DatiCategoria In GaraSorgente.Categorie.Values
                Dim reg As RegolaIscrizioni = New RegolaIscrizioni
                reg.CategoriaSorgente = cc.Nome
                RegoleList.Add(reg)
            Next
            GridRegole.Refresh()
        End If
    End Sub

    Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' Opens the help file at this form's topic when the user asks for help.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1101")
    End Sub

    Private Sub Label1_Click(sender As System.Object, e As System.EventArgs) Handles Label1.Click

    End Sub

    Private Sub txtGara_TextChanged(sender As System.Object, e As System.EventArgs) Handles txtGara.TextChanged

    End Sub
End Class
