' Main MDI window that hosts document child forms, keeps the open ones in Documenti and acts on
' DocumentoAttivo for print, save, creation and import commands. Every document form is created
' through CaricaFormDoc, whether it comes from the command line, the open dialog, a new document
' or an OCAD/PurplePen import. It is removed from Documenti again when its FormClosed event fires.
' AbilitaMenu is re-run after each addition and removal, so document-dependent commands are
' enabled only while at least one document is open. When the window closes, Chiusura asks about
' each modified document, and answering Cancel keeps the application open.
Imports System.IO
Imports Evnovo.Windows
Imports Obterex.Engine
Imports Obterex.Langs

Friend Class frmMain

    Public Const FILTRO_FILE As String = "Liste Descrittive Obterex (*.ld3)|*.ld3"
    Public Const FILTRO_OCAD As String = "File Ocad (*.ocd)|*.ocd"
    Public Const FILTRO_PPEN As String = "File PurplePen (*.ppen)|*.ppen"

    ''' <summary>
    ''' Set in Load, so it stays Nothing until the main form has loaded.
    ''' </summary>
    Public Shared Instance As frmMain

    Public DocumentoAttivo As frmDocument = Nothing
    ''' <summary>
    ''' Entries are added only in CaricaFormDoc and removed only in ScaricaFormDoc; its count
    ''' decides whether AbilitaMenu enables the commands.
    ''' </summary>
    Public Documenti As New List(Of frmDocument)
    Private Sub frmMain_Load(eventSender As Object, eventArgs As EventArgs) Handles MyBase.Load
        Instance = Me
        LM.Translate(Me)
        LM.Translate(MainMenu1)

        ' Command() returns the whole argument string, which is treated as a single path; quotes
        ' are removed so a quoted path containing spaces still works, and FileInfo resolves a
        ' relative path to a full one.
        Dim path As String = Command()
        If Not String.IsNullOrEmpty(path) Then
            path = path.Replace("""", "")
            Dim f As New FileInfo(path)
            Apri(f.FullName)
        End If
        ' Runs even when no file was given, so a fresh start shows the document commands disabled.
        AbilitaMenu()
    End Sub

    Private Sub frmMain_FormClosing(eventSender As Object, eventArgs As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Chiusura returns False only when the user picks Cancel for a modified file, which stops
        ' the form from closing.
        If Not Chiusura() Then
            eventArgs.Cancel = True
        End If
    End Sub

    Public Sub MnuArrivo_Click(eventSender As Object, eventArgs As EventArgs)
        FrmArrivo.Show()
    End Sub
    Public Sub MnuHelpGuida_Click(eventSender As Object, eventArgs As EventArgs) Handles MnuHelpGuida.Click
        Help.ShowHelp(Me, "Obterex.chm", HelpNavigator.TopicId, "1140")
    End Sub

    ''' <summary>
    ''' Enabled exactly when Documenti holds at least one form; callers must invoke it after every
    ''' change to the list.
    ''' </summary>
    Public Sub AbilitaMenu()
        Dim flag As Boolean = Documenti.Count > 0
        mnuFilePrint.Enabled = flag
        mnuFileSave.Enabled = flag
        mnuFileSaveAs.Enabled = flag
        MnuNuovo.Enabled = flag
        tbStampa.Enabled = flag
        mnuStampaTermica.Enabled = flag
        tbSalva.Enabled = flag
        tbNuovoPunto.Enabled = flag
        tbNuovoPercorso.Enabled = flag
        tbNuovaCategoria.Enabled = flag
        mnuUtilita.Enabled = flag
    End Sub
    Public Sub mnuFilePrint_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuFilePrint.Click, tbStampa.Click
        Dim doc As frmDocument = DocumentoAttivo
        If doc Is Nothing Then
            MessageBox.Show(LM.T("Nessun documento aperto."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        doc.Stampa()
    End Sub

    Public Sub mnuFileSaveAs_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuFileSaveAs.Click
        Salva(True)
    End Sub

    Public Sub Salva(ByVal salvaConNome As Boolean)
        Dim doc As frmDocument = DocumentoAttivo
        If doc Is Nothing Then
            MessageBox.Show(LM.T("Nessun documento aperto."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        Salva(doc, salvaConNome)
    End Sub
    ''' <summary>
    ''' With an empty NomeFile, as for a document created with vbNullString, a plain Save turns into
    ''' Save As; cancelling the dialog leaves the document untouched.
    ''' </summary>
    Public Sub Salva(ByVal frm As frmDocument, ByVal salvaConNome As Boolean)
        Dim filename As String = frm.File.NomeFile
        If String.IsNullOrEmpty(filename) Then salvaConNome = True

        If salvaConNome Then
            Dim dlg As New SaveFileDialog
            dlg.Filter = LM.T(FILTRO_FILE)
            If dlg.ShowDialog <> DialogResult.OK Then Exit Sub
            filename = dlg.FileName
        End If
        ' Save errors are shown to the user and not rethrown, so callers carry on after a failed
        ' save.
        Try
            frm.Salva(filename)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub
    Public Sub mnuFileSave_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuFileSave.Click, tbSalva.Click
        Salva(False)
    End Sub

    Public Sub mnuFileOpen_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuFileOpen.Click, tbApri.Click
        Dim dlgapri As New OpenFileDialog
        dlgapri.Filter = $"{LM.T(FILTRO_FILE)}|{LM.T(FILTRO_OCAD)}|{LM.T(FILTRO_PPEN)}"
        If dlgapri.ShowDialog <> DialogResult.OK Then
            Exit Sub
        End If
        ' The extension is lower-cased, so ".OCD" and ".ocd" match alike; anything other than .ocd
        ' or .ppen, including .ld3, is opened as a native file.
        Dim ext = Path.GetExtension(dlgapri.FileName).ToLowerInvariant()
        If ext = ".ocd" Then
            ' Imports go into a freshly created, empty document; this relies on DocumentoAttivo
            ' referring to the form that LoadNewDoc has just shown.
            LoadNewDoc()
            DocumentoAttivo.ImportaOcad(dlgapri.FileName)
        ElseIf ext = ".ppen" Then
            LoadNewDoc()
            DocumentoAttivo.ImportaPPen(dlgapri.FileName)
        Else
            Apri(dlgapri.FileName)
        End If

    End Sub

    Public Sub mnuFileNew_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuFileNew.Click, tbNuovo.Click
        LoadNewDoc()
    End Sub
    Public Sub mnuHelpAbout_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuHelpAbout.Click
        Dim frmAbout As New frmAbout
        frmAbout.ShowDialog()
    End Sub

    Public Sub mnuViewStatusBar_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuViewStatusBar.Click

        ' The check mark is toggled first and the bar's visibility then copies it, so the two
        ' cannot drift apart.
        mnuViewStatusBar.Checked = Not mnuViewStatusBar.Checked
        sbStatusBar.Visible = mnuViewStatusBar.Checked
    End Sub

    Public Sub mnuViewToolbar_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuViewToolbar.Click
        mnuViewToolbar.Checked = Not mnuViewToolbar.Checked
        tbToolBar.Visible = mnuViewToolbar.Checked
    End Sub

    Public Sub mnuFileExit_Click(eventSender As Object, eventArgs As EventArgs) Handles mnuFileExit.Click
        Me.Close()
    End Sub

    Private Sub MnuNuovoPunto_Click(sender As Object, e As EventArgs) Handles MnuNuovoPunto.Click, tbNuovoPunto.Click
        Dim doc = DocumentoAttivo
        If doc Is Nothing Then
            MessageBox.Show(LM.T("Nessun documento aperto."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        doc.CreaNuovoPunto()
    End Sub

    Private Sub MnuNuovoPercorso_Click(sender As Object, e As EventArgs) Handles MnuNuovoPercorso.Click, tbNuovoPercorso.Click
        Dim doc = DocumentoAttivo
        If doc Is Nothing Then
            MessageBox.Show(LM.T("Nessun documento aperto."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        doc.CreaNuovoPercorso()
    End Sub

    Private Sub MnuNuovaCategoria_Click(sender As Object, e As EventArgs) Handles MnuNuovaCategoria.Click, tbNuovaCategoria.Click
        Dim doc = DocumentoAttivo
        If doc Is Nothing Then
            MessageBox.Show(LM.T("Nessun documento aperto."), LM.T("Salva"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        doc.CreaNuovoCategoria()
    End Sub
    ''' <summary>
    ''' On any exception the error is shown and Nothing is returned before the form reaches
    ''' Documenti; Apri checks for that result.
    ''' </summary>
    Private Function CaricaFormDoc(ByVal file As String) As frmDocument
        Try
            ' Carico il documento
            Dim doc = New frmDocument(file)
            doc.MdiParent = Me
            Documenti.Add(doc)
            ' This handler is the only way a form leaves Documenti, which keeps the list and the
            ' menu state in sync with the child forms.
            AddHandler doc.FormClosed, AddressOf FormDocClosed
            AbilitaMenu()
            Return doc
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)

            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Passes an empty path, which is what later makes Salva ask for a file name.
    ''' </summary>
    Private Sub LoadNewDoc()
        Dim curDoc As frmDocument = CaricaFormDoc(vbNullString)
        curDoc.Show()
    End Sub

    ''' <summary>
    ''' When the last document closes, AbilitaMenu disables the document commands again.
    ''' </summary>
    Private Sub FormDocClosed(sender As Object, e As FormClosedEventArgs)
        ScaricaFormDoc(DirectCast(sender, frmDocument))
        AbilitaMenu()
    End Sub

    Private Sub ScaricaFormDoc(ByVal frm As frmDocument)
        Documenti.Remove(frm)
    End Sub

    Private Function Chiusura() As Boolean
        ' A copy is iterated because doc.Close() raises FormClosed, which removes the form from
        ' Documenti; changing the live list during For Each would throw.
        Dim docs As New List(Of frmDocument)
        docs.AddRange(Documenti)
        For Each doc In docs
            ' Only modified documents are asked about and closed here; unmodified ones close
            ' together with the MDI parent.
            If doc.FileModificato Then
                Select Case MessageBox.Show(LM.T("Il file '{0}' è stato modificato. Salvare le modifiche?", doc.File.NomeFile), LM.T("Chiudi"), MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    Case DialogResult.Yes
                        Salva(doc, False)
                    Case DialogResult.No
                        ' The modified flag is cleared, so the document closes without saving.
                        doc.FileModificato = False
                    Case DialogResult.Cancel
                        ' Documents already handled earlier in the loop stay closed; the remaining
                        ' ones stay open.
                        Return False
                End Select
                doc.Close()
            End If
        Next
        Return True
    End Function


    Private Sub Apri(ByVal filename As String)
        Dim doc As frmDocument = Me.CaricaFormDoc(filename)
        If doc Is Nothing Then Exit Sub
        doc.Show()
    End Sub

    Private Sub mnuSelfServiceStampa_Click(sender As Object, e As EventArgs) Handles mnuSelfServiceStampa.Click
        ' The auto-print dialog receives whatever document is active, which can be Nothing.
        Dim c As New frmAutoPrint(DocumentoAttivo)
        c.ShowDialog()
    End Sub

    Private Sub mnuImportaOcad_Click(sender As Object, e As EventArgs) Handles mnuImportaOcad.Click
        Dim dlgapri As New OpenFileDialog
        dlgapri.Filter = LM.T(FILTRO_OCAD)
        If dlgapri.ShowDialog <> DialogResult.OK Then Exit Sub

        ' Unlike the .ocd branch of the open dialog, this imports into the current active document
        ' rather than a new one.
        DocumentoAttivo.ImportaOcad(dlgapri.FileName)
    End Sub

    Private Sub mnuStampaTermica_Click(sender As Object, e As EventArgs) Handles mnuStampaTermica.Click
        Dim f As New FrmSelCategorie(DocumentoAttivo)
        If f.ShowDialog <> DialogResult.OK Then Exit Sub
        If f.Categoria Is Nothing Then Exit Sub
        ' The course is looked up by the chosen category's Course name; a category pointing to a
        ' course that is not in the file stops here with a message.
        Dim dC As Dati.DatiPercorsoLista = DocumentoAttivo.File.GetPercorso(f.Categoria.Course)
        If dC Is Nothing Then
            MessageBox.Show(LM.T("Percorso '{0}' non presente", f.Categoria.Course), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim dlgprint As New PrintDialog
        If dlgprint.ShowDialog <> DialogResult.OK Then Exit Sub
        ' Printing needs both the category and its course data; the printer comes from the dialog
        ' just shown.
        LDStampa.Instance.StampaTermica(DocumentoAttivo.File, dlgprint.PrinterSettings, Nothing, f.Categoria, dC)
    End Sub

    Private Sub mnuLingua_Click(sender As Object, e As EventArgs) Handles mnuLingua.Click
        ' The language is read before and after the dialog, so the restart notice appears only
        ' when it actually changed; translations are applied only in Load through LM.Translate.
        Dim cur As String = LangConfig.Instance.CurrentConfiguration.Program
        Dim f As New FrmLingua
        If f.ShowDialog = DialogResult.None Then Exit Sub
        Dim newlang = LangConfig.Instance.CurrentConfiguration.Program
        If cur <> newlang Then
            MessageBox.Show(LM.T("Chiudere e riaprire il programma per rendere effettive le modifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub mnuDebugTestiMancanti_Click(sender As Object, e As EventArgs) Handles mnuDebugTestiMancanti.Click
        Dim f As New FrmUtilitaTraduzioni()
        f.ShowDialog()
    End Sub
End Class
