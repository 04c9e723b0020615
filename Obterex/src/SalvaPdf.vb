' A shared singleton asks the user for a PDF file name and runs one of several export routines
' chosen by TipoEsportaPdf. Control flows through the save dialog, a wait form and the selected
' export. When the export reports success, a confirmation follows and the file can optionally be
' opened. Any exception closes the wait form and is shown to the user with its details.
Imports Obterex.Engine.Dati
Imports Evnovo.Windows

Public Class SalvaPdf
    Public Shared Instance As New SalvaPdf
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Public Sub Esporta(tipo As TipoEsportaPdf, ByVal nomeDefault As String)
        Try
            Dim dlg As New SaveFileDialog
            dlg.FileName = (nomeDefault)
            dlg.Filter = LM.T("File Pdf (*.pdf)|*.pdf")
            dlg.OverwritePrompt = True
            ' Cancelling the dialog ends the method before the wait form appears or anything is
            ' written.
            If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            FrmWait.Show()
            ' Lets the wait form paint before the export blocks the UI thread.
            Application.DoEvents()
            ' Stays False for any tipo not listed below, so no confirmation or file opening
            ' follows.
            Dim Ris As Boolean = False
            Select Case tipo
                Case TipoEsportaPdf.GriglieStaffette
                    Ris = Prints.STD.StdPdf.Instance.EsportaStaffetteCategorie(dlg.FileName, True, Nothing, False, False, "STAFFETTE")
                Case TipoEsportaPdf.GriglieAccorpate
                    Ris = ExpPDF.Instance.EsportaGrigliaCategorieAccorpate(dlg.FileName, True, Nothing, False, True)
                Case TipoEsportaPdf.GriglieAccorpateSenza
                    Ris = ExpPDF.Instance.EsportaGrigliaCategorieAccorpate(dlg.FileName, True, Nothing, False, False)
                Case TipoEsportaPdf.StaffetteSocieta
                    Ris = Prints.STD.StdPdf.Instance.EsportaStaffetteSocieta(dlg.FileName, True, Nothing, False, False)
                Case TipoEsportaPdf.ClassificaAccorpate
                    Ris = ExpPDF.Instance.ExpPDFClassificaAccorpate(dlg.FileName, True, Nothing, False)
                Case TipoEsportaPdf.ClassificaSocieta
                    Ris = ExpPDF.Instance.ExpPDFClassificaSocieta(dlg.FileName)
                Case TipoEsportaPdf.ClassificaStaffette
                    Ris = Prints.STD.StdPdf.Instance.EsportaClassificaStaffette(dlg.FileName, True, Nothing, False, 0)
                Case TipoEsportaPdf.ClassificaSocietaNazGSS
                    Ris = ExpPDF.Instance.ExpPDFClassificaSocietaGSS(dlg.FileName)
                Case TipoEsportaPdf.ClassificaSocietaRegGSS
                    Ris = ExpPDF.Instance.ExpPDFClassificaGruppiGSS(dlg.FileName)
            End Select
            FrmWait.Close()
            If Ris Then
                MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(dlg.FileName)), MsgBoxStyle.Information, "Obterex")
                If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(dlg.FileName)
            End If
        Catch ex As Exception
            ' The wait form may not be open yet if the failure came before it was shown, hence the
            ' Visible check.
            If FrmWait.Visible Then FrmWait.Close()
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex)
        End Try
    End Sub
    ''' <summary>
    ''' Private, so the shared Instance is the only object of this class.
    ''' </summary>
    Private Sub New()

    End Sub
End Class
