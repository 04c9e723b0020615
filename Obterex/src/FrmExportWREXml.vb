' Exports the chosen male and/or female category of the current race to an IOF 3.0 XML file, as a
' start list or a result list depending on the constructor flag. On load, both category lists are
' filled from the race and the race-number settings are restored. The export button then saves
' those settings back to the race and asks for a file. It fills in missing athlete codes and warns
' about any that are still empty, then writes the file, validates it and shows the validation
' messages.
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports Evnovo.Windows
Public Class FrmExportWREXml

    ''' <summary>
    ''' Reads the race from the engine singleton on every access, so the form always works on the
    ''' current race.
    ''' </summary>
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


    ''' <summary>
    ''' Set in the constructor; True selects the start-list export and filter, False the result-list
    ''' ones.
    ''' </summary>
    Private ExportGriglie As Boolean = False
    Sub New(griglie As Boolean)

        ' Chiamata richiesta dalla finestra di progettazione.
        InitializeComponent()


        Me.ExportGriglie = griglie

    End Sub

    Private Sub FrmExportWREXml_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each c As Dati.DatiCategoria In Gara.Categorie.Values
            cmbFemminile.Items.Add(c)
            cmbMaschile.Items.Add(c)
        Next

        chkExportRaceNumber.Checked = Gara.IofExportRaceNumber
        udRaceNumber.Value = Gara.IofRaceNumber

    End Sub

    Private Sub cmdEsporta_Click(sender As Object, e As EventArgs) Handles cmdEsporta.Click
        ' One category is enough, so M or F below may be Nothing.
        If cmbFemminile.SelectedIndex < 0 AndAlso cmbMaschile.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare almeno una categoria."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        ' Settings are stored on the race before the file dialog, so they stay changed even if the
        ' user cancels.
        Gara.IofExportRaceNumber = chkExportRaceNumber.Checked
        Gara.IofRaceNumber = CInt(udRaceNumber.Value)
        Dim dlg As New SaveFileDialog
        dlg.Filter = IIf(ExportGriglie, LM.T("StartList IOF 3.0 (*.xml)|*.xml"), LM.T("ResultList IOF 3.0 (*.xml)|*.xml"))
        If dlg.ShowDialog() <> DialogResult.OK Then
            Return
        End If

        Dim M As DatiCategoria = TryCast(cmbMaschile.SelectedItem, DatiCategoria)
        Dim F As DatiCategoria = TryCast(cmbFemminile.SelectedItem, DatiCategoria)
        'Controllo prima se gli atleti hanno dei codici
        Dim errori As New List(Of DatiErrore)
        Dim Ath As New List(Of DatiAtleta)
        Ath.AddRange(Gara.GetAtletiCategoria(M))
        Ath.AddRange(Gara.GetAtletiCategoria(F))


        For Each a As DatiAtleta In Ath
            ' A missing code is filled from GetIofId and written back to the athlete. After
            ' trimming, a blank code still counts as missing.
            If String.IsNullOrEmpty(a.WRE) Then a.WRE = a.GetIofId()
            a.WRE = a.WRE.Trim()
            If String.IsNullOrEmpty(a.WRE) Then
                errori.Add(New DatiErrore(Enums.TypeErrore.Warning, $"{a.Categoria} - {a.NomeCompleto}"))
            End If
        Next
        If errori.Count > 0 Then
            ' The list gets a heading first and a closing note, then is shown in the log before
            ' the user decides.
            errori.Insert(0, New DatiErrore(Enums.TypeErrore.Warning, LM.T("Elenco atleti senza codice WRE:")))
            errori.Add(New DatiErrore(Enums.TypeErrore.Warning, LM.T("")))
            errori.Add(New DatiErrore(Enums.TypeErrore.Warning, LM.T("Gli atleti senza codice WRE non possono essere esportati")))
            Dim FL As New FrmLog(errori)
            FL.ShowDialog()
            If MessageBox.Show(LM.T("Gli atleti senza codice non verranno esportati, continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then Exit Sub
        End If


        Try
            If ExportGriglie Then
                Impex.ExportIof30.Instance.ExportStartListWRE(dlg.FileName, Gara, M, F)
            Else
                Impex.ExportIof30.Instance.ExportResultsWRE(dlg.FileName, Gara, M, F)

            End If
            Dim E2 As New List(Of String)
            ' Validation runs on the written file and its messages, collected in E2, are shown by
            ' the main form.
            Impex.ExportIof30.Instance.Validate(dlg.FileName, E2)
            frmMain.Instance.ShowIofMessage(E2)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try


        ' Reached after a failed export too, since the Catch does not return.
        Me.DialogResult = DialogResult.OK

    End Sub


End Class
