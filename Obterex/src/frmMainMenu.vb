' Menu handlers for the main form that launch the live-center program, host an embedded
' live-center child window, import Excel data and run IOF 3.0, Excel and PDF exports. The embedded
' window lives in the form-level DlgLiveCenter field. Opening it wires its close and punch events,
' and closing it unwires them, clears the field and calls ModificaFile. Each punch it raises is
' sent by type to ServerGenericCallback, ServerRadioTime or ServerFinish.
Imports Obterex.Engine.Enums
Imports System.IO
Imports Obterex.Net.SportIdent
Imports Obterex.Net
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Langs.Localizador
Imports Evnovo.Windows
Imports Evnovo.Excel
Imports Obterex.Engine.Extensions
Imports Obterex.Prints.STD
Imports Evnovo.Vb
Imports Obterex.Impex
Imports Obterex.Reader
Imports Evnovo
Imports Evnovo.Pdf
Imports Evnovo.Odt
Imports Obterex.Prints
Imports Evnovo.Pdf.GridBuilder
Imports Evnovo.Pdf.PdfElementBuilder
Imports Obterex.Langs
Imports Obterex.Engine.Dati.DatiAtleta
Imports GR = Evnovo.Pdf.GridBuilder
Partial Friend Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Variabili"

    Private Delegate Sub DChatMessage(msg As DatiChatMsg)


#End Region


#Region "LiveCenter"


    Private Sub mnuEseguiObterexLiveCenter_Click(sender As Object, e As EventArgs) Handles mnuEseguiObterexLiveCenter.Click
        Try
            ' The executable path is built from the application's own directory, so it does not
            ' depend on the current working directory. Any failure to start it is shown to the
            ' user instead of propagating.
            Process.Start(Path.Combine(My.Application.Info.DirectoryPath, "Obterex.LiveCenter.exe"))
        Catch ex As Exception
            MsgBoxEx.ShowException(ex)
        End Try
    End Sub

    Private Sub mnuImportaLiveCenter_Click(sender As Object, e As EventArgs) Handles mnuImportaLiveCenter.Click
        If VerificaV4(True) = False Then Exit Sub

        ' Only one embedded window can be open at a time. The field is cleared only in
        ' FrmLiveCenterClosed, so clicking again while the window is open does nothing.
        If DlgLiveCenter IsNot Nothing Then Exit Sub
        DlgLiveCenter = New LiveCenter.FrmMainLiveCenter(Gara.LiveCenter, False)
        DlgLiveCenter.FormBorderStyle = System.Windows.Forms.FormBorderStyle.SizableToolWindow
        AddHandler DlgLiveCenter.FormClosed, AddressOf FrmLiveCenterClosed
        AddHandler DlgLiveCenter.OnPunch, AddressOf LiveCenterPunch
        ' The window is made an MDI child of this form. Its position is set after Show: top edge
        ' at 0, left edge 340 pixels in.
        DlgLiveCenter.MdiParent = Me
        DlgLiveCenter.Show()
        DlgLiveCenter.Top = 0
        DlgLiveCenter.Left = 340
    End Sub
    Private Sub FrmLiveCenterClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs)
        ' The handlers are detached before the field is cleared, so the closed form's events no
        ' longer call back into this form.
        RemoveHandler DlgLiveCenter.FormClosed, AddressOf FrmLiveCenterClosed
        RemoveHandler DlgLiveCenter.OnPunch, AddressOf LiveCenterPunch
        DlgLiveCenter = Nothing
        ' ModificaFile runs once the window has closed, after all the punches it delivered.
        ModificaFile()
    End Sub

    Private Sub LiveCenterPunch(args As PunchArgs)
        Dim p As PunchData = args.Punch

        ' A start punch goes through the generic callback as a card start. Radio and finish
        ' times are converted to text with TsToString. Any other control type is ignored.
        Select Case p.ControlType
            Case PunchControlType.Start
                Dim s As New StartData
                s.Card = p.Card
                s.Tempo = p.Time
                ServerGenericCallback(WebCallbackType.CardStart, s)

            Case PunchControlType.Control
                ServerRadioTime(p.Control, p.Card, Engine.Utils.Instance.TsToString(p.Time, True))
            Case PunchControlType.Finish
                ServerFinish(p.Card, Engine.Utils.Instance.TsToString(p.Time, True))
        End Select

    End Sub
#End Region

    Private Sub mnuMDImportaExcelTuttiIDati_Click(sender As Object, e As EventArgs) Handles mnuMDImportaExcelTuttiIDati.Click
        If VerificaV4(True) = False Then Exit Sub
        Dim m As New FrmImportaExcel
        m.ShowDialog()
        ' ModificaFile runs after the import dialog closes, whatever result the dialog returns.
        ModificaFile()
    End Sub

    Private Sub mnuEsportaFormatoIofEventorClassificaStaffetteSoloPrimoTeam_Click(sender As Object, e As EventArgs) Handles mnuEsportaIofEventorClassificaStaffetteSoloPrimoTeam.Click
        EsportaIof30(TipoEsportaIof30.ResultTeamNC, "Overall Relay Team IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub mnuEsportaExcelPIazzamentiJWOC_Click(sender As Object, e As EventArgs) Handles mnuEsportaExcelPIazzamentiJWOC.Click
        SalvaXls.Instance.Esporta(TipoEsportaXls.PiazzamentiJWOC, "Piazzamenti")
    End Sub

    Private Sub TestPrintUnicodeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TestPrintUnicodeToolStripMenuItem.Click


        ' Each export writes to a new temporary name with ".pdf" appended and opens the result in
        ' the default viewer. The three category-grid calls differ only in their boolean flags.
        ' The last call exports the free-start grid ordered by time.
        Dim fileOutput As String = Path.GetTempFileName & ".pdf"

        fileOutput = Path.GetTempFileName & ".pdf"
        StdPdf.Instance.EsportaGrigliaCategorie(fileOutput, True, Nothing, False, True, False, False, False)
        Process.Start(fileOutput)

        fileOutput = Path.GetTempFileName & ".pdf"
        StdPdf.Instance.EsportaGrigliaCategorie(fileOutput, True, Nothing, True, True, False, False, False)
        Process.Start(fileOutput)

        fileOutput = Path.GetTempFileName & ".pdf"
        StdPdf.Instance.EsportaGrigliaCategorie(fileOutput, True, Nothing, False, True, True, True, False)
        Process.Start(fileOutput)


        fileOutput = Path.GetTempFileName & ".pdf"
        StdPdf.Instance.EsportaGrigliaPartenzaLibera(fileOutput, TipoOrdine.Tempo, True)
        Process.Start(fileOutput)

    End Sub

    Private Sub MnuEsportaIOF30GrigliaPerPartenza_Click(sender As Object, e As EventArgs) Handles MnuEsportaIOF30GrigliaPerPartenza.Click
        ' When no grid type is set, the user must confirm. Answering No cancels the export;
        ' otherwise the start list is exported without start times.
        If Gara.TipoGriglia = GrigliaType.Nessuna Then
            If MessageBox.Show(LM.T("Non è stato impostato il tipo griglia, il file verrà esportato senza tempi partenza. Continuare?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = System.Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        EsportaIof30(TipoEsportaIof30.StartListPartenza, "StartList IOF 3.0 (*.xml)|*.xml")

    End Sub


End Class
