' Manages the label sheet layouts stored in Et01.xml in the configuration folder and prints labels
' on the chosen layout. On load, ApriLaser reads every "et" node into the Etichette list and the
' LstEtichette box. The two collections are kept index-aligned, so a list box selection index
' addresses the same sheet in Etichette. New layouts from FrmPersEtichette are held only in
' memory; SalvaLaser rewrites the whole file when a sheet is deleted and when the form closes.
' CmdStampa checks the label size, the print mode and its parameters, then hands the selected
' sheet to frmMain.StampaEtichette.
Partial Friend Class FrmEtichette
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Company picked through FrmSocietaEx; it stays Nothing until one is chosen, and the company
    ''' print mode refuses to run while it is Nothing.
    ''' </summary>
    Private Societa As Engine.Dati.DatiSocieta = Nothing
    Private Etichette As New List(Of FoglioEtichette)
    ''' <summary>
    ''' Set when Et01.xml could not be loaded, so closing with an empty list does not overwrite the
    ''' unreadable file with an empty one.
    ''' </summary>
    Private LetturaFallita As Boolean = False

    Private ReadOnly Property Gara() As Engine.Dati.DatiGara
        Get
            ' Read from the engine on each access rather than cached, so the form always sees the
            ' race the engine currently holds.
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub CmdCancella_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdCancella.Click
        ' SelectedIndex is -1 with no selection, so Sel is 0 in that case and otherwise a 1-based
        ' position; the removal subtracts 1 again.
        Dim Sel As Integer = LstEtichette.SelectedIndex + 1

        If Sel = 0 Then
            MsgBox(LM.T("Impossibile cancellare, selezionare un tipo di etichetta."), MsgBoxStyle.Information, "Obterex")
        Else
            Dim risp As Integer = MsgBox(LM.T("Cancellare l'etichetta selezionata?"), MsgBoxStyle.Question Or MsgBoxStyle.YesNo, "Obterex")

            If risp = MsgBoxResult.Yes Then
                Etichette.RemoveAt(Sel - 1)
                ' The deletion is written to disk at once, and the list box is then rebuilt from
                ' the saved file.
                SalvaLaser()
                VisualizzaLaser()
            End If
        End If
    End Sub

    Private Sub CmdDettagli_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDettagli.Click
        If LstEtichette.SelectedIndex = -1 Then
            MsgBox(LM.T("Selezionare il tipo di etichetta."), MsgBoxStyle.Information, "Obterex")
        Else
            ' The selected sheet object is handed to the dialog; nothing is saved here, because
            ' the file is written only by SalvaLaser on delete or close.
            Dim Frm As New FrmPersEtichette(Etichette.Item(LstEtichette.SelectedIndex))
            Frm.ShowDialog()
        End If
    End Sub

    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Close()
    End Sub

    Private Sub CmdPersonalizza_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdPersonalizza.Click
        Dim NuovaEtichetta As New FoglioEtichette

        ' Starting layout for a new sheet: 70 by 25 labels, margins of 20, 2 across and 9 down,
        ' and spacing of 5 each way.
        NuovaEtichetta.IntLarghezza = 70
        NuovaEtichetta.IntAltezza = 25
        NuovaEtichetta.IntMargineLAT = 20
        NuovaEtichetta.IntMargineSUP = 20
        NuovaEtichetta.IntNumeroORI = 2
        NuovaEtichetta.IntNumeroVER = 9
        NuovaEtichetta.IntSpazioORI = 5
        NuovaEtichetta.IntSpazioVER = 5

        Dim Frm As New FrmPersEtichette(NuovaEtichetta)
        Frm.ShowDialog()

        ' The new sheet is added to both collections together to keep their indices matched; it
        ' reaches the file only on the next save.
        If Not IsNothing(Frm.Etichetta) Then
            LstEtichette.Items.Add(Frm.Etichetta)
            Etichette.Add(Frm.Etichetta)
        End If
    End Sub

    Private Sub ApriLaser()
        ' Clearing before reading means a failed load leaves Etichette empty, and LetturaFallita
        ' then tells FormClosing not to save it.
        Etichette.Clear()
        LetturaFallita = False

        Dim Dq As New Xml.XmlDocument
        Try
            Dq.Load(IO.Path.Combine(MyEngine.Instance.CartellaCfg, "Et01.xml"))
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore apertura file etichette."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
            LetturaFallita = True
            Exit Sub
        End Try

        ' Expects a root "ets" element with one "et" child per sheet, the same shape that
        ' SalvaLaser writes.
        For Each Dnn As Xml.XmlNode In Dq.SelectNodes("ets/et")
            Etichette.Add(New FoglioEtichette(Dnn))
        Next

        For Each F As FoglioEtichette In Etichette
            ' The list box is not cleared here, so any caller other than Load must clear it
            ' afterwards, as VisualizzaLaser does, or entries appear twice.
            LstEtichette.Items.Add(F)
        Next
    End Sub

    Public Sub VisualizzaLaser()
        ApriLaser()
        ' Clearing after ApriLaser drops both the old entries and those it just appended, then
        ' refills the box from the freshly read list.
        LstEtichette.Items.Clear()
        For Each F As FoglioEtichette In Etichette
            LstEtichette.Items.Add(F)
        Next
    End Sub

    Private Sub CmdSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSocieta.Click
        Dim Frm As New FrmSocietaEx

        If Frm.ShowDialog = System.Windows.Forms.DialogResult.OK Then
            TxtSocieta.Text = Frm.Societa.ToString
            Societa = Frm.Societa
        End If
    End Sub

    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
        ' Same mapping as in CmdCancella: no selection gives 0.
        Dim Sel As Byte = LstEtichette.SelectedIndex + 1

        If Sel = 0 Then
            MsgBox(LM.T("Selezionare il tipo di etichetta."), MsgBoxStyle.Information, "Obterex")
            Exit Sub
        End If

        'Verifica selezione Tipi etichetta
        If Not OptPiccola.Checked And Not OptGrande.Checked Then
            MsgBox(LM.T("Selezionare il tipo di stampa etichetta."), MsgBoxStyle.Information, "Obterex")
            Exit Sub
        End If

        If Not OptTutte.Checked And Not OptSocieta.Checked And Not OptPettorale.Checked And Not optCategoria.Checked Then
            MsgBox(LM.T("Selezionare un opzione di stampa."), MsgBoxStyle.Information, "Obterex")
            Exit Sub
        End If

        If OptSocieta.Checked And Societa Is Nothing Then
            MsgBox(LM.T("Selezionare una società."), MsgBoxStyle.Information, "Obterex")
            Exit Sub
        End If

        If OptPettorale.Checked Then
            ' Rejects a range whose minimum exceeds its maximum, for example 50 to 10; the
            ' fallbacks passed for unconvertible text are Integer.MaxValue for the minimum and
            ' Integer.MinValue for the maximum.
            If Evnovo.Utils.Instance.ConvertTo(TxtPettoraleMin.Text, Integer.MaxValue) > Evnovo.Utils.Instance.ConvertTo(TxtPettoraleMax.Text, Integer.MinValue) Then
                MsgBox(LM.T("Controllare i dati pettorale."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If

            If String.IsNullOrEmpty(TxtPettoraleMin.Text) OrElse Not Evnovo.Utils.Instance.IsValidNumber(TxtPettoraleMin.Text) Then
                MsgBox(LM.T("Inserire codice pettorale valido (Min)."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If

            If String.IsNullOrEmpty(TxtPettoraleMax.Text) OrElse Not Evnovo.Utils.Instance.IsValidNumber(TxtPettoraleMax.Text) Then
                MsgBox(LM.T("Inserire codice pettorale valido (Max)."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
        End If

        If optCategoria.Checked Then
            If cmbCategoria.SelectedIndex < 0 Then
                MsgBox(LM.T("Selezionare categoria."), MsgBoxStyle.Information, "Obterex")
                Exit Sub
            End If
        End If

        ' IIf returns Object, so the chosen enum value is converted back on assignment.
        Dim TipoEtichetta As TipoEtichetta = IIf(OptPiccola.Checked, TipoEtichetta.Piccola, TipoEtichetta.Grande)

        ' Each checked mode makes its own call; only the pettorale call passes the number range,
        ' and only the category call passes a category.
        If OptTutte.Checked Then
            frmMain.StampaEtichette(TipoEtichetta, TipoModalitaEtichetta.Tutte, LstEtichette.SelectedItem, Nothing, Nothing, 0, chkStampaPercorso.Checked, Nothing, False, False, False)
        End If

        If OptSocieta.Checked Then
            frmMain.StampaEtichette(TipoEtichetta, TipoModalitaEtichetta.Societa, LstEtichette.SelectedItem, Societa, Nothing, 0, chkStampaPercorso.Checked, Nothing, False, False, False)
        End If

        If OptPettorale.Checked Then
            ' Int converts the checked text to a number and drops any fractional part.
            frmMain.StampaEtichette(TipoEtichetta, TipoModalitaEtichetta.Pettorali, LstEtichette.SelectedItem, Nothing, Int(TxtPettoraleMin.Text), Int(TxtPettoraleMax.Text), chkStampaPercorso.Checked, Nothing, False, False, False)
        End If

        If optCategoria.Checked Then
            frmMain.StampaEtichette(TipoEtichetta, TipoModalitaEtichetta.Categoria, LstEtichette.SelectedItem, Nothing, Nothing, 0, chkStampaPercorso.Checked, cmbCategoria.SelectedItem, False, False, False)
        End If
    End Sub

    Private Sub SalvaLaser()
        Dim T As New Text.StringBuilder
        T.AppendLine("<ets>")
        For Each F As FoglioEtichette In Etichette
            T.AppendLine(F.ToXml)
        Next
        T.AppendLine("</ets>")

        Dim Doc As New Xml.XmlDocument
        Try
            ' Parsing the built text before saving means a malformed fragment from ToXml throws
            ' here, and the existing file is left untouched.
            Doc.LoadXml(T.ToString)
            Doc.Save(IO.Path.Combine(MyEngine.Instance.CartellaCfg, "Et01.xml"))
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore salvataggio file etichette."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub FrmEtichette_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Only the failed-read, empty-list case skips saving; if any sheet was added after a
        ' failed read, the save goes ahead and replaces the file.
        If LetturaFallita AndAlso Etichette.Count = 0 Then Exit Sub
        SalvaLaser()
    End Sub

    Private Sub FrmEtichette_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)

        ' Fills both the list and the list box when the form opens.
        ApriLaser()

        ' The course option only matters for races with several courses; otherwise it is hidden
        ' and forced off, so every print call passes False.
        If Gara.MultiPercorso Then
            chkStampaPercorso.Checked = MyEngine.Instance.Opzioni.StampaPercorso
            chkStampaPercorso.Visible = True
        Else
            chkStampaPercorso.Checked = False
            chkStampaPercorso.Visible = False
        End If

        cmbCategoria.Items.Clear()
        ' The combo holds the category objects themselves, and the selected one is passed straight
        ' to StampaEtichette.
        For Each cat In Gara.Categorie.Values
            cmbCategoria.Items.Add(cat)
        Next

    End Sub

    Private Sub Frm_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
        ' Opens this form's topic in the application help file.
        Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1022")
    End Sub
End Class
