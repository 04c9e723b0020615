' Prints description sheets for the current race from a user-chosen file, either per athlete (one
' club or all clubs) or per category with a copy count. On print, the chosen path is stored in the
' race and the inputs are validated. Stampa then opens the file and checks each race category
' against the file's classes and courses, collecting warnings. It builds a list of FileStampa
' entries through the two AddFiles overloads and hands them to LDStampa. The warnings are shown in
' FrmLog after printing, and they never block the print.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Public Class FrmStampaSymbols

    ' Eventi
#Region "Eventi"

    ''' <summary>
    ''' Set only by cmdSocieta_Click; club printing is refused while it is still Nothing.
    ''' </summary>
    Public Societa As DatiSocieta = Nothing

    ''' <summary>
    ''' Read from the engine singleton on every access, so this form always works on the engine's
    ''' current race.
    ''' </summary>
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

#End Region


    ' Form
#Region "Form"

    Private Sub cmdFile_Click(sender As System.Object, e As System.EventArgs) Handles cmdFile.Click
        Dim fo As New OpenFileDialog
        fo.Filter = LM.T("Liste Descrittive Obterex (*.ld3)|*.ld3")
        If fo.ShowDialog = DialogResult.OK Then
            ' Only the path is stored here; the file is opened later, in Stampa.
            txtFile.Text = fo.FileName
        End If
    End Sub


    Private Sub cmdSocieta_Click(sender As System.Object, e As System.EventArgs) Handles cmdSocieta.Click
        Dim fr As New FrmSocietaEx()
        If fr.ShowDialog = DialogResult.OK Then
            txtSocieta.Text = fr.Societa.ToString
            Societa = fr.Societa
            ' Picking a club also selects club printing, so the chosen club is actually used.
            optStampaSocieta.Checked = True
        End If
    End Sub


    Private Sub FrmStampaSymbols_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtFile.Text = Gara.FileSymbols
        cmbCategoria.Items.Clear()
        ' The items are the DatiCategoria objects themselves, so SelectedItem can be cast back to
        ' DatiCategoria later.
        For Each g In Gara.Categorie.Values
            cmbCategoria.Items.Add(g)
        Next
    End Sub

#End Region


    ' Pulsanti
#Region "Pulsanti"

    Private Sub cmdEsci_Click(sender As System.Object, e As System.EventArgs) Handles cmdEsci.Click
        ' The path is saved and the main form notified even when leaving without printing.
        Gara.FileSymbols = txtFile.Text
        frmMain.Instance.ModificaFile()
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub cmdStampa_Click(sender As System.Object, e As System.EventArgs) Handles cmdStampa.Click
        ' The path is stored before validation, so a missing file is still saved.
        Gara.FileSymbols = txtFile.Text
        frmMain.Instance.ModificaFile()
        If Not IO.File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file Obterex Symbols"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If optStampaSocieta.Checked AndAlso Societa Is Nothing Then
            MessageBox.Show(LM.T("Selezionare una società"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If optCategoria.Checked AndAlso cmbCategoria.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare una categoria"), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        ' A non-empty log does not undo the print; it is only displayed afterwards.
        Dim log = Stampa()
        If log.Count > 0 Then
            Dim fo As New FrmLog(log)
            fo.ShowDialog()
        End If
    End Sub

#End Region


    ' Funzioni
#Region "Funzioni"

    Private Function Stampa() As List(Of DatiErrore)
        Dim log As New List(Of DatiErrore)
        Dim fl As New FileSymbols
        fl.ApriFile(txtFile.Text)
        For Each cl In Gara.Categorie.Values
            'Search category
            Dim v As DatiCategoriaLista = Nothing
            ' Linear search; the first class whose Name equals the category name wins.
            For Each row In fl.Classes
                If row.Name = cl.Nome Then
                    v = row
                    Exit For
                End If
            Next
            If v Is Nothing Then
                log.Add(New DatiErrore(Enums.TypeErrore.Warning, LM.T("Categoria '{0}' mancante.", cl.Nome)))
            Else
                ' With MultiPercorso set, courses are not compared at all; only missing categories
                ' are logged.
                If Not Gara.MultiPercorso Then
                    'Search course
                    Dim p1 = Gara.GetPercorso(cl.Percorso)
                    Dim p2 = fl.GetPercorso(v.Course)
                    If p1 Is Nothing Then
                        log.Add(New DatiErrore(Enums.TypeErrore.Warning, LM.T("Percorso Obterex '{0}' mancante, categoria '{1}'", cl.Percorso, cl.Nome)))
                    ElseIf p2 Is Nothing Then
                        log.Add(New DatiErrore(Enums.TypeErrore.Warning, LM.T("Percorso Symbols '{0}' mancante, categoria '{1}'", v.Course, v.Name)))
                    ElseIf Not ControlloPercorso(p1, p2, fl) Then
                        log.Add(New DatiErrore(Enums.TypeErrore.Warning, LM.T("I codici del percorso Symbols '{0}' non corrispondono al percorso '{1}' associato alla categoria '{2}'", v.Course, cl.Percorso, cl.Nome)))
                    End If
                End If
            End If
        Next
        ' Category warnings above do not filter these entries; AddFiles applies its own lookups.
        Dim files As New List(Of Symbols.FileStampa)
        If optStampaSocieta.Checked Then
            AddFiles(Gara.GetAtletiSocieta(Societa), files, fl)
        ElseIf optStampaTutte.Checked Then
            For Each so In Gara.GetSocietaIscritte()
                AddFiles(Gara.GetAtletiSocieta(so), files, fl)
                ' The flag marks the last entry added so far, so the next club starts on a new
                ' page.
                If chkUnaPerPagina.Checked And files.Count > 0 Then
                    files(files.Count - 1).NewPage = True
                End If
            Next
        ElseIf optCategoria.Checked Then
            AddFiles(CType(cmbCategoria.SelectedItem, DatiCategoria), files, fl, CInt(udCopie.Value))
        ElseIf optCategorie.Checked Then
            For Each cat In Gara.Categorie.Values
                Dim atleti = Gara.GetAtletiCategoria(cat)
                ' Copies equal the category's athletes plus the extra count, e.g. 12 athletes and
                ' 3 extra give 15.
                AddFiles(cat, files, fl, CInt(atleti.Count + udAggiuntive.Value))
            Next
        End If
        ' Tenths and hundredths are combined, e.g. box 6 and decimals 5 give 0.6 + 0.05 = 0.65.
        Dim box As Double = CDbl(udBoxSize.Value / 10 + udDecimali.Value / 100)
        Dim f As String = Symbols.LDStampa.Instance.StampaListe(files, fl.ListType, fl.Description, box)
        ' The result is opened only when StampaListe returns a path to an existing file.
        If IO.File.Exists(f) Then
            MdlFunzioni.OpenLink(f)
        End If
        Return log
    End Function

    ''' <summary>
    ''' Adds one single-copy entry per athlete. Athletes whose category or course is not in the file
    ''' are skipped silently, without a log entry.
    ''' </summary>
    Private Sub AddFiles(ByVal list As List(Of DatiAtleta), ByVal files As List(Of Symbols.FileStampa), ByVal fl As FileSymbols)
        For Each atl In list
            Dim c1 = fl.GetCategoria(atl.Categoria)
            If c1 Is Nothing Then
                Continue For
            End If
            Dim v1 = fl.GetPercorso(c1.Course)
            If v1 Is Nothing Then
                Continue For
            End If
            Dim f As New Symbols.FileStampa
            f.Atleta = atl
            f.Categoria = atl.Categoria
            f.Length = v1.Lenght
            f.Climb = v1.Climb
            f.Points = v1.GetPoints(fl.Points)
            f.Copie = 1
            f.UseText = c1.UseText
            files.Add(f)
        Next
    End Sub

    ''' <summary>
    ''' Adds a single entry for the whole category with the requested copy count and no athlete set.
    ''' A null category or an unmatched class or course adds nothing.
    ''' </summary>
    Private Sub AddFiles(ByVal categoria As DatiCategoria, ByVal files As List(Of Symbols.FileStampa), ByVal fl As FileSymbols, ByVal copie As Integer)
        If categoria Is Nothing Then
            Exit Sub
        End If
        Dim c1 = fl.GetCategoria(categoria.Nome)
        If c1 Is Nothing Then
            Exit Sub
        End If
        Dim v1 = fl.GetPercorso(c1.Course)
        If v1 Is Nothing Then
            Exit Sub
        End If
        Dim f As New Symbols.FileStampa
        f.Categoria = categoria.Nome
        f.Length = v1.Lenght
        f.Climb = v1.Climb
        f.Points = v1.GetPoints(fl.Points)
        f.Copie = copie
        f.UseText = c1.UseText
        files.Add(f)
    End Sub

    ''' <summary>
    ''' Walks the course nodes in order, ignores those that are not Code, and matches each code to
    ''' the same position in SequenzaPunti.
    ''' </summary>
    Private Function ControlloPercorso(ByVal p1 As DatiPercorso, ByVal p2 As DatiPercorsoLista, ByVal fl As FileSymbols) As Boolean
        If p1 Is Nothing Then
            Return False
        End If
        If p2 Is Nothing Then
            Return False
        End If
        Dim i As Integer = 0
        For Each p In p2.GetPoints(fl.Points)
            If p.Type <> Symbols.NodeType.Code Then
                Continue For
            End If
            ' A Symbols course with more control codes than the Obterex course fails the check.
            If i >= p1.NumeroPunti Then
                Return False
            End If
            ' A case-sensitive comparison with the text form of each sequence entry.
            If String.Compare(p.Code, p1.SequenzaPunti(i).ToString) <> 0 Then
                Return False
            End If
            i += 1
        Next
        ' Fewer codes also fail: three codes in SequenzaPunti against two matching file codes end
        ' with i = 2, giving False.
        Return i = p1.NumeroPunti
    End Function

#End Region

    Private Sub cmbCategoria_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbCategoria.SelectedIndexChanged
        Dim cat As DatiCategoria = TryCast(cmbCategoria.SelectedItem, DatiCategoria)
        If cat Is Nothing Then
            Exit Sub
        End If
        Dim atleti = Gara.GetAtletiCategoria(cat)
        ' Defaults the copy count to the category's current number of athletes; the user can still
        ' change it.
        udCopie.Value = atleti.Count
    End Sub
End Class
