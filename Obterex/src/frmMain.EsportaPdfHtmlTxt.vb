' Menu handlers on the main form that export race standings and start grids to PDF, HTML and
' plain-text files. Most handlers follow one sequence: check that the race has reached the needed
' stage, ask for a category and/or a target file, call SincronizzaFile and stop if it returns
' False, then show FrmWait while a singleton exporter (ExpPDF, ExpHtml, ExpTxt or SalvaPdf) writes
' the file. After the export they close FrmWait, report the created file and open it when
' Opzioni.ApriFileDopoCreazione is set. The stage check and dialogs come before synchronisation,
' so cancelling a dialog skips it. Error handling differs between handlers: On Error jumps,
' Try/Catch, or none.
Imports System.IO
Imports Obterex.Symbols

Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports ExcelLibrary.SpreadSheet
Imports Obterex.Reader
Imports Obterex.Prints
Imports Ionic.Zip

Imports Evnovo.Windows.Utils
Imports Obterex.Formulas
Imports Obterex.Impex.Funzioni
Imports Evnovo.Windows

Partial Class frmMain
  Inherits System.Windows.Forms.Form

#Region " Esporta Pdf "

  ''' <summary>
  ''' Exports the overall standings to a user-chosen PDF. The file name is taken before
  ''' synchronising, so a cancelled dialog skips SincronizzaFile entirely. The exporter's Boolean
  ''' result gates both the confirmation message and the optional opening of the file.
  ''' </summary>
  Public Sub MnuEsportaPdfClassifica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfClassifica.Click
    Dim lFileName As String
    Dim Ret As Boolean

    Dim sDlg As New SaveFileDialog
    sDlg.FileName = LM.T("Classifica.pdf")
    sDlg.Filter = LM.T("File Pdf (*.pdf)|*.pdf")
    sDlg.OverwritePrompt = True
    If sDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    lFileName = sDlg.FileName
    If Not SincronizzaFile() Then Exit Sub
    FrmWait.Show()
    ' DoEvents lets the wait form paint before the export runs synchronously on the UI thread;
    ' without it the window could stay blank until the export finishes.
    System.Windows.Forms.Application.DoEvents()
    ' Score-type races use their own standings exporter; every other race type goes through
    ' ExpPDFClassifica with the same arguments.
    If (Gara.TipoGara = Enums.TypeGara.Score) Then
      Ret = ExpPDF.Instance.ExpPDFClassificaScore(lFileName, True, Nothing, False, False)
    Else
      Ret = ExpPDF.Instance.ExpPDFClassifica(lFileName, True, Nothing, False, False)
    End If
    FrmWait.Close()
    If Ret Then
      MsgBox(LM.T("File '{0}' creato.", System.IO.Path.GetFileName(sDlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(lFileName)
    End If
  End Sub

  ''' <summary>
  ''' Unlike the other PDF commands, this one shows no dialog of its own; it passes the export kind
  ''' and a default file name to SalvaPdf.Instance.Esporta.
  ''' </summary>
  Public Sub MnuEsportaPdfClassificaSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfClassificaSocieta.Click
    If Not SincronizzaFile() Then Exit Sub
    SalvaPdf.Instance.Esporta(TipoEsportaPdf.ClassificaSocieta, LM.T("Classifica Società.pdf"))
  End Sub

  ''' <summary>
  ''' Same pattern as the club standings command but with the national variant. It shares the
  ''' default name "Classifica Società.pdf" with the regional and plain club exports, so only the
  ''' export kind tells them apart.
  ''' </summary>
  Private Sub MnuEsportaPdfClassificaSocietaNaz_Click(sender As Object, e As EventArgs) Handles MnuEsportaPdfClassificaSocietaNaz.Click
    If Not SincronizzaFile() Then Exit Sub
    SalvaPdf.Instance.Esporta(TipoEsportaPdf.ClassificaSocietaNazGSS, LM.T("Classifica Società.pdf"))
  End Sub

  Private Sub MnuEsportaPdfClassificaSocietaReg_Click(sender As Object, e As EventArgs) Handles MnuEsportaPdfClassificaSocietaReg.Click
    If Not SincronizzaFile() Then Exit Sub
    SalvaPdf.Instance.Esporta(TipoEsportaPdf.ClassificaSocietaRegGSS, LM.T("Classifica Società.pdf"))
  End Sub

  ''' <summary>
  ''' Split-standings PDF export wrapped in Try/Catch. The catch closes the wait form and restores
  ''' the cursor before showing the exception, then exits, so a failed export never reaches the
  ''' success message.
  ''' </summary>
  Public Sub MnuEsportaPdfClassificaSplint_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfClassificaSplint.Click
    Dim lRet As Boolean = False

    Dim sDlg As New SaveFileDialog
    sDlg.FileName = LM.T("ClassificaSplit.pdf")
    sDlg.Filter = LM.T("File Pdf (*.pdf)|*.pdf")
    sDlg.OverwritePrompt = True
    If sDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub
    Dim lFileName = sDlg.FileName
    FrmWait.Show()
    System.Windows.Forms.Application.DoEvents()
    Try
      lRet = ExpPDF.Instance.ExpPDFClassificaSplint(lFileName, True, True, Nothing, Nothing)
    Catch ex As Exception
      FrmWait.Close()
      Cursor.Current = Cursors.Default
      MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
      Exit Sub
    End Try
    FrmWait.Close()
    ' The cursor is reset on the success path too, because the catch branch's reset is skipped
    ' when no exception occurs.
    Cursor.Current = Cursors.Default
    If lRet Then
      MsgBox(LM.T("File '{0}' creato.", System.IO.Path.GetFileName(sDlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(lFileName)
    End If
  End Sub

  ''' <summary>
  ''' Both grid-by-category menu items share one routine; this one passes True for spaziLiberi and
  ''' the next passes False.
  ''' </summary>
  Public Sub MnuEsportaPdfGrigliaCategorie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfGrigliaCategorie.Click
    EsportaGrigliaCategorie(True)
  End Sub

  Public Sub MnuEsportaPdfGrigliaCategorieSenza_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfGrigliaCategorieSenza.Click
    EsportaGrigliaCategorie(False)
  End Sub

  Private Sub EsportaGrigliaCategorie(ByVal spaziLiberi As Boolean)
    ' The comparison relies on StatoGara values being ordered by race progress, so any stage at or
    ' beyond Griglie allows the export.
    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    Dim lRet As Boolean
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Griglia Categorie.pdf")
    sdlg.Filter = LM.T("File Pdf (*.pdf)|*.pdf")
    sdlg.OverwritePrompt = True
    ' Until On Error GoTo 0, an error from the save dialog or from SincronizzaFile jumps to L1,
    ' which simply ends the command with no message.
    On Error GoTo L1
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub
    On Error GoTo 0

    ' From here an error in the export jumps to L0. That skips FrmWait.Close, so L0 calls
    ' ResetWaitForm before reporting error 36.
    On Error GoTo L0
    FrmWait.Show()
    System.Windows.Forms.Application.DoEvents()
    lRet = ExpPDF.Instance.EsportaGrigliaCategorie(sdlg.FileName, True, Nothing, False, spaziLiberi, False, False, False)
    FrmWait.Close()
    If lRet Then
      MsgBox(LM.T("File '{0}' creato.", System.IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    End If
    Exit Sub
L0:
    ResetWaitForm()
    MsgBox(LM.T("Impossibile esportare file Pdf."), vbCritical + vbOKOnly, LM.T("Errore N°{0}", 36))
    Exit Sub
' L1 is an empty exit target for errors raised before the export starts.
L1:
  End Sub

  ''' <summary>
  ''' Club grid PDF export, with the same stage check and two-stage On Error layout as
  ''' EsportaGrigliaCategorie. It also sets the wait cursor for the duration of the export.
  ''' </summary>
  Public Sub MnuEsportaPdfGrigliaSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfGrigliaSocieta.Click
    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    Dim lRet As Boolean
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Griglia Società.pdf")
    sdlg.Filter = LM.T("File Pdf (*.pdf)|*.pdf")
    sdlg.OverwritePrompt = True
    On Error GoTo L1
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub
    On Error GoTo 0

    On Error GoTo L0
    Cursor.Current = Cursors.WaitCursor
    FrmWait.Show
    System.Windows.Forms.Application.DoEvents()
    ' Of the Boolean flags passed here, the sixth and seventh are True, while the category grid
    ' export above passes False in those positions.
    lRet = ExpPDF.Instance.ExpPDFGriglieSocieta(sdlg.FileName, True, Nothing, False, False, True, True, False)
    Cursor.Current = Cursors.Default
    FrmWait.Close()
    If lRet Then
      MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    End If
    Exit Sub
L0:
    ResetWaitForm()
    MsgBox(LM.T("Impossibile esportare file Pdf."), vbCritical + vbOKOnly, LM.T("Errore N°{0}", 36))
    Exit Sub
L1:
  End Sub

  ''' <summary>
  ''' Timed-grid PDF export. Its failure path reports error number 35 instead of the 36 used by the
  ''' other grid exports, which keeps the two failure sources distinguishable.
  ''' </summary>
  Public Sub MnuEsportaPdfGrigliaTempi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuEsportaPdfGrigliaTempi.Click
    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    Dim lRet As Boolean
    Dim sDlg As New SaveFileDialog
    sDlg.FileName = LM.T("Griglia.pdf")
    sDlg.Filter = LM.T("File PDF (*.pdf)|*.pdf")
    sDlg.OverwritePrompt = True
    On Error GoTo L1
    If sDlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub
    On Error GoTo 0

    On Error GoTo L0
    FrmWait.Show()
    System.Windows.Forms.Application.DoEvents()
    lRet = ExpPDF.Instance.EsportaGrigliaPDF(sDlg.FileName, False)
    FrmWait.Close()
    If lRet Then
      ' Confirmation goes through Exp.MsgFileCreato instead of the inline MsgBox; this handler has
      ' no OpenLink call of its own.
      Exp.MsgFileCreato(sDlg.FileName, "")
    End If
    Exit Sub
L0:
    ResetWaitForm()
    MsgBox(LM.T("Impossibile esportare file Pdf."), vbCritical + vbOKOnly, LM.T("Errore N°{0}", 35))
    Exit Sub
L1:
  End Sub

#End Region

#Region " Esporta Html "

  ''' <summary>
  ''' Exports the grid of a single category to HTML after the category has been chosen in
  ''' FrmSelCategorie.
  ''' </summary>
  Public Sub MnuExpHtmlCategoria_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpHtmlCategoria.Click
    Dim sNamePagina As String = ""

    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    '-- Selezione Categoria
    Dim sel As New FrmSelCategorie
    If sel.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    ' An OK result with no category selected is treated like a cancel.
    If sel.Categoria Is Nothing Then Exit Sub

    '-- Nome File
    Dim sdlg As New SaveFileDialog
    ' The {0} placeholder takes the chosen category's name, so a category named "M35" suggests
    ' "Griglia M35.html".
    sdlg.FileName = LM.T("Griglia {0}.html", sel.Categoria.Nome)
    sdlg.Filter = LM.T("Pagina Internet (*.html)|*.html")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub

    ' Only the export and its reporting are covered. On failure, L0 closes the wait form if it is
    ' still open and restores the cursor, with no message to the user.
    On Error GoTo L0
    FrmWait.Show()
    ExpHtml.Instance.ExpHTMLGrigliaCategoria(sdlg.FileName, sel.Categoria)
    FrmWait.Close()
    Cursor.Current = Cursors.Default
    MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
    If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    Exit Sub

L0:
    If FrmWait.Visible Then FrmWait.Close()
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' HTML grid export for all categories at once, with the same error path as the single-category
  ''' version.
  ''' </summary>
  Public Sub MnuExpHtmlCategorie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpHtmlCategorie.Click
    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    Dim lFile As Short

    lFile = FreeFile()
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Griglia Categorie.html")
    sdlg.Filter = LM.T("Pagina Internet (*.html)|*.html")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub

    On Error GoTo L0
    FrmWait.Show()
    ExpHtml.Instance.ExpHtmlGrigliaCategorie(sdlg.FileName)
    FrmWait.Close()
    Cursor.Current = Cursors.Default
    MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
    If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    Exit Sub

L0:
    If FrmWait.Visible Then FrmWait.Close()
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' Standings need the race to have reached at least the Partenza stage, a later requirement than
  ''' the grid exports' Griglie.
  ''' </summary>
  Public Sub MnuExpHtmlClassCategorie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpHtmlClassCategorie.Click
    If Gara.StatoGara < TypeStatoGara.Partenza Then MsgBox(LM.T("Impossibile esportare file, non è ancora stata data la partenza."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    '-- Selezione Categoria
    Dim sel As New FrmSelCategorie
    If sel.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If sel.Categoria Is Nothing Then Exit Sub

    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Classifica{0}.html", sel.Categoria.Nome)
    sdlg.Filter = LM.T("Pagina Internet (*.html)|*.html")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub
    FrmWait.Show()
    ' Refresh repaints the wait form immediately instead of pumping the message queue with
    ' DoEvents.
    FrmWait.Refresh()
    ' The success message and OpenLink sit inside the Try, so a failure while opening the file is
    ' reported the same way as an export failure. Finally closes the wait form on both paths,
    ' which means it stays visible while the success box is up.
    Try
      ExpHtml.Instance.ExpHtmlClassifica(sdlg.FileName, sel.Categoria)
      MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    Catch ex As Exception
      Cursor.Current = Cursors.Default
      MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
    Finally
      If FrmWait.Visible Then FrmWait.Close()
      Cursor.Current = Cursors.Default
    End Try
  End Sub

  ''' <summary>
  ''' All-category HTML standings. ExpHtmlClassifiche returns nothing that is checked here, so the
  ''' success message follows whenever the call returns.
  ''' </summary>
  Public Sub MnuExpHtmlClassifica_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpHtmlClassifica.Click
    Dim lFile As Integer
    Dim lRet As Boolean

    If Gara.StatoGara < TypeStatoGara.Partenza Then MsgBox(LM.T("Impossibile esportare file, non è ancora stata data la partenza."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub
    lFile = FreeFile()
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Classifica.html")
    sdlg.Filter = LM.T("Pagina Internet (*.html)|*.html")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub

    FrmWait.Show()
    ExpHtml.Instance.ExpHtmlClassifiche(sdlg.FileName)
    FrmWait.Close()
    Cursor.Current = Cursors.Default
    MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
    If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
  End Sub

  ''' <summary>
  ''' HTML timed grid. Unlike the other HTML grid handlers, its L0 path also shows a generic "page
  ''' creation" error after closing the wait form.
  ''' </summary>
  Public Sub MnuExpHtmlGrigliaTempi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpHtmlGrigliaTempi.Click
    Dim sNamePagina As String = ""
    Dim lFile As Short

    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub
    lFile = FreeFile()
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Griglia.html")
    sdlg.Filter = LM.T("Pagina Internet (*.html)|*.html")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub

    On Error GoTo L0
    FrmWait.Show()
    ExpHtml.Instance.ExpHtmlGrigliaTempi(sdlg.FileName)
    FrmWait.Close()
    Cursor.Current = Cursors.Default
    MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
    If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    Exit Sub

L0:
    If FrmWait.Visible Then FrmWait.Close()
    Cursor.Current = Cursors.Default
    MessageBox.Show(LM.T("Errore creazione pagina."), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Error)
  End Sub

#End Region

#Region " Esporta Txt "

  ''' <summary>
  ''' Text export of one category's grid. It uses the same exporter as the all-category command but
  ''' passes the chosen category.
  ''' </summary>
  Public Sub MnuExpTxtCategoria_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpTxtCategoria.Click
    Dim lFile As Short

    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    '-- Selezione Categoria
    Dim sel As New FrmSelCategorie
    If sel.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If sel.Categoria Is Nothing Then Exit Sub

    lFile = FreeFile()
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Griglia {0}.txt", sel.Categoria.Nome)
    sdlg.Filter = LM.T("File Testo (*.txt)|*.txt")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub

    On Error GoTo L0
    FrmWait.Show()
    FrmWait.Refresh()
    ExpTxt.Instance.ExpTxtGrigliaCategorie(sdlg.FileName, sel.Categoria)
    FrmWait.Close()
    Cursor.Current = Cursors.Default
    MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
    If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    Exit Sub

' As in the HTML handlers, a failure only closes the wait form and restores the cursor, without
' informing the user.
L0:
    If FrmWait.Visible Then FrmWait.Close()
    Cursor.Current = Cursors.Default
  End Sub

  ''' <summary>
  ''' All-category text grid. It calls ExpTxtGrigliaCategorie with Nothing in place of a category
  ''' and relies on its Boolean result rather than an error handler.
  ''' </summary>
  Public Sub MnuExpTxtCategorie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpTxtCategorie.Click
    Dim lFile As Short
    Dim lRet As Boolean

    If Gara.StatoGara < TypeStatoGara.Griglie Then MsgBox(LM.T("Impossibile esportare file, griglie non ancora create."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub
    lFile = FreeFile()
    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Griglia Categorie.txt")
    sdlg.Filter = LM.T("File Testo (*.txt)|*.txt")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub

    FrmWait.Show()
    FrmWait.Refresh()
    lRet = ExpTxt.Instance.ExpTxtGrigliaCategorie(sdlg.FileName, Nothing)
    FrmWait.Close()
    If lRet Then
      MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    End If
  End Sub

  ''' <summary>
  ''' Per-category text standings, gated on the Partenza stage like the HTML standings.
  ''' </summary>
  Public Sub MnuExpTxtClassCategorie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuExpTxtClassCategorie.Click
    If Gara.StatoGara < TypeStatoGara.Partenza Then MsgBox(LM.T("Impossibile esportare file, non è ancora stata data la partenza."), vbExclamation + vbOKOnly, "Obterex") : Exit Sub

    '-- Selezione Categoria
    Dim sel As New FrmSelCategorie
    If sel.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If sel.Categoria Is Nothing Then Exit Sub

    Dim sdlg As New SaveFileDialog
    sdlg.FileName = LM.T("Classifica {0}.txt", sel.Categoria.Nome)
    sdlg.Filter = LM.T("File Testo (*.txt)|*.txt")
    sdlg.OverwritePrompt = True
    If sdlg.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub
    If Not SincronizzaFile() Then Exit Sub
    ' The wait form is shown without Refresh or DoEvents, so it may not repaint before the export
    ' starts.
    FrmWait.Show()
    ' lRet gates both the success message and the optional opening of the file. A False result
    ' ends the command after the export's own error box.
    Dim lRet = ExpTxt.Instance.ExpTxtClassifica(sdlg.FileName, sel.Categoria)
    FrmWait.Close()
    If lRet Then
      MsgBox(LM.T("File '{0}' creato.", IO.Path.GetFileName(sdlg.FileName)), vbInformation + vbOKOnly, "Obterex")
      If MyEngine.Instance.Opzioni.ApriFileDopoCreazione Then OpenLink(sdlg.FileName)
    End If
  End Sub

#End Region

End Class
