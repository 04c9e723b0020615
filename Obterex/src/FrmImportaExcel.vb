' Lets the user pick an .xls file and choose which of its columns to import, then hands the import
' to ImportExcel. On load, the form reads the file's headers into Headers, lists them all checked
' and keeps the path in FileExcel. If the file dialog is cancelled, the form closes at once. The
' click handler reads both fields, finds the key column for the chosen association option, and
' maps each checked header to its export column id.
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports System.IO
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Prints

Public Class FrmImportaExcel
    Private ReadOnly Property Gara() As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub cmdEsci_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEsci.Click
        Me.Close()
    End Sub


    Private Sub cmdImportaFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreaFile.Click
        Dim associa As AssociaExcel
        Dim id As Integer

        If ListBox.CheckedItems.Count <= 0 Then
            MessageBox.Show(LM.T("Selezionare almeno una colonna."), LM.T("Crea File"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Each option sets the association kind and looks up its translated header name in
        ' Headers. IndexOf gives -1 when the file lacks that header, which the check below
        ' catches.
        If optId.Checked Then
            associa = AssociaExcel.Id
            id = Headers.IndexOf(LM.T("Id"))
        ElseIf optPettorale.Checked Then
            associa = AssociaExcel.Pettorale
            id = Headers.IndexOf(LM.T("Pettorale"))
        ElseIf optNomeCompleto.Checked Then
            associa = AssociaExcel.NomeCompleto
            id = Headers.IndexOf(LM.T("Nome Completo"))
        ElseIf optTessera.Checked Then
            associa = AssociaExcel.Tessera
            id = Headers.IndexOf(LM.T("Tessera"))
        ElseIf optWRE.Checked Then
            associa = AssociaExcel.WRE
            id = Headers.IndexOf(LM.T("WRE Id"))
        End If


        If id < 0 Then
            MessageBox.Show(LM.T("La colonna selezionata per l'associazione atleta non è presente"), LM.T("Importa Excel"), MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' Maps each export column id from ExpXls to the header's index in the file. Checked
        ' headers with no column id (-1) are skipped, and a repeated id keeps the last index.
        Dim Campi As New Dictionary(Of Integer, Integer)

        For Each s As String In ListBox.CheckedItems
            Dim c As Integer = ExpXls.Instance.GetidColonna(s)
            If c < 0 Then Continue For

            ' For duplicate header names, IndexOf returns the first occurrence.
            Dim k As Integer = Me.Headers.IndexOf(s)

            Campi(c) = k
        Next

        ImportExcel.Instance.ImportaPersonalizzato(FileExcel, associa, id, Campi)
        Me.Close()
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub


    Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles MyBase.HelpRequested

    End Sub


    ''' <summary>
    ''' Both fields are set in Load and read by the import click handler.
    ''' </summary>
    Dim FileExcel As String
    Dim Headers As List(Of String)

    Private Sub FrmImportaExcel_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Dim f As New OpenFileDialog

        f.Filter = LM.T("File Excel (*.xls)|*.xls")
        If f.ShowDialog() <> Windows.Forms.DialogResult.OK Then
            Me.Close()
            Exit Sub
        End If

        Headers = ImportExcel.Instance.ImportaHeaders(f.FileName)
        For Each s As String In Headers
            ListBox.Items.Add(s)
            ' Count - 1 is the item just added, so every header starts checked.
            ListBox.SetItemChecked(ListBox.Items.Count - 1, True)
        Next

        FileExcel = f.FileName
    End Sub

    ''' <summary>
    ''' Tessera, WRE or no selection all fall through to Id here.
    ''' </summary>
    Private Function GetAssocia() As AssociaExcel
        If optId.Checked Then Return AssociaExcel.Id
        If optPettorale.Checked Then Return AssociaExcel.Pettorale
        If optNomeCompleto.Checked Then Return AssociaExcel.NomeCompleto
        Return AssociaExcel.Id
    End Function

    Private Sub ListBox_SelectedValueChanged(sender As Object, e As EventArgs) Handles ListBox.SelectedValueChanged

    End Sub
End Class
