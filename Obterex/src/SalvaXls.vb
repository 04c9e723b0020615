' A shared singleton asks for an Excel file name (.xlsx or .xls) and runs the export chosen by
' TipoEsportaXls. It follows the same sequence of dialog, wait form, export and confirmation as
' the PDF exporter. Some export calls return a success flag. Others return nothing, and success is
' set to True once they finish without throwing. A thrown exception closes the wait form and
' reports the error.
Imports Obterex.Engine.Dati
Imports Evnovo.Windows

Public Class SalvaXls
    Public Shared Instance As New SalvaXls
    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
    Public Sub Esporta(ByVal tipo As TipoEsportaXls, ByVal nomeDefault As String)
        Try
            Dim dlg As New SaveFileDialog
            dlg.FileName = (nomeDefault)
            ' Whichever filter is chosen, the resulting file name is passed unchanged to the
            ' export routine.
            dlg.Filter = LM.T("File Excel (*.xlsx)|*.xlsx|File Excel (*.xls)|*.xls")
            dlg.OverwritePrompt = True
            If dlg.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then Exit Sub

            FrmWait.Show()
            Application.DoEvents()
            Dim Ris As Boolean = False
            Select Case tipo
                Case TipoEsportaXls.ClassificaSocieta
                    Ris = ExpXls.Instance.ExpXLSClassificaSocieta(dlg.FileName)
                Case TipoEsportaXls.ClassificaSocietaNazGSS
                    Ris = ExpXls.Instance.ExpXLSClassificaSocietaGSS(dlg.FileName)
                Case TipoEsportaXls.ClassificaSocietaRegGSS
                    Ris = ExpXls.Instance.ExpXLSClassificaGruppiGSS(dlg.FileName)
                Case TipoEsportaXls.ClassificaFiso
                    ' These calls return no flag, so reaching the next line without an exception
                    ' counts as success.
                    ExpXls.Instance.ExpXlsFileFiso(dlg.FileName)
                    Ris = True
                Case TipoEsportaXls.ClassificaTempoMD
                    ' The two Boolean arguments select the variant: False,False here for time,
                    ' True,False below for points, and True,True for circuit points.
                    ExpXls.Instance.ExpXlsClassificaMD(dlg.FileName, False, False)
                    Ris = True
                Case TipoEsportaXls.ClassificaPuntiMD
                    ExpXls.Instance.ExpXlsClassificaMD(dlg.FileName, True, False)
                    Ris = True
                Case TipoEsportaXls.ClassificaPuntiCircuitoMD
                    ExpXls.Instance.ExpXlsClassificaMD(dlg.FileName, True, True)
                    Ris = True
                ' Sottoclassifiche, ClassificaWRE and ClassificaSocietaMD leave Ris False, so no
                ' confirmation or file opening follows these three.
                Case TipoEsportaXls.Sottoclassifiche
                    ' The selection is read from FrmSelSottoClass.Selezionate as it stands at this
                    ' moment, and likewise from FrmExportWRE.Selezionate below.
                    ExpXls.Instance.ExpXlsSottoClassifiche(dlg.FileName, FrmSelSottoClass.Selezionate)
                Case TipoEsportaXls.ClassificaWRE
                    ExpXls.Instance.ExpXlsClassificaWRE(dlg.FileName, FrmExportWRE.Selezionate)
                Case TipoEsportaXls.ClassificaSocietaMD
                    ExpXls.Instance.ExpXlsClassificaSocietaMD(dlg.FileName)
                Case TipoEsportaXls.ElencoSocieta
                    Ris = ExpXls.Instance.ExpXLSElencoSocieta(dlg.FileName)
                Case TipoEsportaXls.ElencoSocietaMD
                    Ris = ExpXls.Instance.ExpXLSElencoSocietaMD(dlg.FileName)
                Case TipoEsportaXls.ClassificaTL
                    Ris = ExpXls.Instance.ExpXlsClassificaTL(dlg.FileName)
                Case TipoEsportaXls.ClassificaTLDB
                    Ris = ExpXls.Instance.ExpXlsClassificaTLDB(dlg.FileName)
                Case TipoEsportaXls.ClassificaAccorpata
                    Ris = ExpXls.Instance.ExpXlsClassificaAccorpate(dlg.FileName)
                Case TipoEsportaXls.ClassificaAccorpataScore
                    Ris = ExpXls.Instance.ExpXlsClassificaScoreAccorpate(dlg.FileName)
                Case TipoEsportaXls.ClassificaPercorsi
                    Ris = ExpXls.Instance.ExpXlsClassificaPercorsi(dlg.FileName)
                Case TipoEsportaXls.PercorsiStaffetta
                    Ris = ExpXls.Instance.ExpXlsPercorsiStaffetta(dlg.FileName)
                Case TipoEsportaXls.ClassificaTPLP
                    Ris = ExpXls.Instance.ExpXlsClassificaTPLP(dlg.FileName)
                Case TipoEsportaXls.PiazzamentiJWOC
                    Ris = ExpXls.Instance.ExpXlsPiazzamentiJWOC(dlg.FileName)
            End Select
            FrmWait.Close()
            If Ris Then
                MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(dlg.FileName)), MsgBoxStyle.Information, "Obterex")
                ' ApriFileDopoCreazione decides whether OpenLink opens the new file after the
                ' confirmation.
                If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(dlg.FileName)
            End If
        Catch ex As Exception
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
