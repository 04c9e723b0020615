Imports System.IO
Imports ExcelLibrary.BinaryFileFormat
Imports ExcelLibrary.CompoundDocumentFormat
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exceptions

''' <summary>
''' Entries from an Excel sheet: the first row names the columns, as the program's own Excel
''' exports name them, and each further row with a name is a new athlete. Athletes that look
''' already entered are asked about, skipped or imported, as chosen.
''' </summary>
Public Class FrmImportaIscrizioni

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmImportaIscrizioni_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        optSalta.Checked = (Gara.ModIscrizioni = TypeImportaIscrizioni.NonImportare)
        optImportaTutti.Checked = (Gara.ModIscrizioni = TypeImportaIscrizioni.ImportaTutto)
        optChiedi.Checked = Not optSalta.Checked AndAlso Not optImportaTutti.Checked
    End Sub

    Private Sub cmdFile_Click(sender As Object, e As EventArgs) Handles cmdFile.Click
        Dim dlg As New OpenFileDialog
        dlg.Filter = LM.T("File Excel (*.xls)|*.xls")
        If dlg.ShowDialog() = DialogResult.OK Then txtFile.Text = dlg.FileName
    End Sub

    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        If Not File.Exists(txtFile.Text) Then
            MessageBox.Show(LM.T("Selezionare un file"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        If optSalta.Checked Then
            Gara.ModIscrizioni = TypeImportaIscrizioni.NonImportare
        ElseIf optImportaTutti.Checked Then
            Gara.ModIscrizioni = TypeImportaIscrizioni.ImportaTutto
        Else
            Gara.ModIscrizioni = TypeImportaIscrizioni.Notifica
        End If
        Dim n As Integer = 0
        Try
            Importa(txtFile.Text, n)
        Catch ex As MaxAtletiException
            MessageBox.Show(ex.Message, LM.T("Iscrizioni"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Catch ex As Exception
            Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
        End Try
        If n > 0 Then
            If Gara.StatoGara < TypeStatoGara.AtletiInseriti Then Gara.StatoGara = TypeStatoGara.AtletiInseriti
            frmMain.Instance.ModificaFile()
        End If
        MessageBox.Show(LM.T("Importati {0} atleta/i.", n), "", MessageBoxButtons.OK, MessageBoxIcon.Information)
        DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Counts in n the athletes added so far, so a stop part way keeps the count of those added.
    ''' </summary>
    Private Sub Importa(ByVal file As String, ByRef n As Integer)
        Dim cdf As CompoundDocument = CompoundDocument.Open(file)
        Try
            Dim foglio As Worksheet = WorkbookDecoder.Decode(New MemoryStream(cdf.GetStreamData("Workbook"))).Worksheets(0)
            ' Sheet column -> field, for the headers the Excel exports use.
            Dim colonne As New Dictionary(Of Integer, Integer)
            Dim c As Integer = 0
            While foglio.Cells(0, c) IsNot Nothing AndAlso foglio.Cells(0, c).Value IsNot Nothing
                Dim campo = ExpXls.Instance.GetidColonna(foglio.Cells(0, c).Value.ToString())
                If campo > 0 Then colonne(c) = campo
                c += 1
            End While
            For r As Integer = 1 To foglio.Cells.LastRowIndex
                Dim at As New DatiAtleta
                For Each col As Integer In colonne.Keys
                    Dim cella = foglio.Cells(r, col)
                    If cella IsNot Nothing AndAlso cella.Value IsNot Nothing Then ImportExcel.Instance.ImportaDato(at, cella, colonne(col), AssociaExcel.Id)
                Next
                If String.IsNullOrEmpty(at.Cognome) AndAlso String.IsNullOrEmpty(at.Nome) Then Continue For
                If Not at.QuotaManuale Then at.RicalcolaQuota(Gara)
                If Not Helpers.Instance.ControlloIscrizioniAtleta(at, Gara, Gara.ModIscrizioni) Then Continue For
                Gara.AddAtleta(at)
                n += 1
            Next
        Finally
            cdf.Close()
        End Try
    End Sub

End Class
