' Routes the main form's menu clicks to dialogs, PDF print routines, Excel/JSON/ANT exports and
' companion executables, using the shared Gara, MyEngine.Instance and StampePdf.Instance objects.
' Most print handlers follow one pattern: show a category selection dialog, leave on anything but
' OK, then pass the chosen categories and a few boolean flags to a StampePdf method. Two windows,
' radio points and automatic ANT import, open as non-modal MDI children and are held in fields, so
' a second menu click does nothing while one is open; their FormClosed handlers clear the field.
' Multi-day ranking handlers call SincronizzaFile first and stop if it returns False, then
' ControllaCalcoloPosizioni, and only then print or export.
Imports Obterex.Langs
Imports Obterex.Engine.Utils
Imports Obterex.Impex
Imports Obterex.Engine.Dati
Imports Obterex.Engine
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Exports
Imports System.Drawing.Printing
Imports Evnovo.Vb
Imports Evnovo.Windows

Partial Class frmMain
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the open radio points window, or Nothing when none is open. It is set only in
    ''' mnuImportaPuntiRadio_Click and cleared only by FrmPuntiRadioClosed, which keeps the window
    ''' to a single instance.
    ''' </summary>
    Private DlgPuntiRadio As frmPuntiRadioObterex
    ''' <summary>
    ''' Holds the open automatic ANT import window under the same single-instance rule, set in
    ''' mnuImportaANTAutomatica_Click and cleared by FrmANTClosed.
    ''' </summary>
    Private DlgANT As frmImportaANT

    ''' <summary>
    ''' Six menu items share this handler; the sender picks which blank Excel entry form from the
    ''' application folder is copied to a path the user chooses.
    ''' </summary>
    Private Sub mnuIscrizioniModuli_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        mnuIscrizioniModuli1.Click, mnuIscrizioniModuli2.Click, mnuIscrizioniModuli3.Click,
        mnuIscrizioniModuli4.Click, mnuIscrizioniModuliSTA.Click, mnuiscrizioniStaffettaMulti2.Click
        Dim f As String = ""
        ' Any program configuration other than "IT" selects the English-named template. For
        ' example, Program "EN" with mnuIscrizioniModuli3 gives "Module_Entry3.xls", while "IT"
        ' gives "Modulo_Iscrizione3.xls".
        Dim NotIT = (LangConfig.Instance.CurrentConfiguration.Program <> "IT")
        If sender Is mnuIscrizioniModuli1 Then
            ' IIf evaluates both branches and returns Object; the assignment to a String works
            ' because both branches are string literals.
            f = IIf(NotIT, "Module_Entry1.xls", "Modulo_Iscrizione1.xls")
        ElseIf sender Is mnuIscrizioniModuli2 Then
            f = IIf(NotIT, "Module_Entry2.xls", "Modulo_Iscrizione2.xls")
        ElseIf sender Is mnuIscrizioniModuli3 Then
            f = IIf(NotIT, "Module_Entry3.xls", "Modulo_Iscrizione3.xls")
        ElseIf sender Is mnuIscrizioniModuli4 Then
            f = IIf(NotIT, "Module_Entry4.xls", "Modulo_Iscrizione4.xls")
        ElseIf sender Is mnuIscrizioniModuliSTA Then
            f = IIf(NotIT, "Module_Entry_Relay.xls", "Modulo_IscrizioneSTA.xls")
        ElseIf sender Is mnuiscrizioniStaffettaMulti2 Then
            f = IIf(NotIT, "Module_Entry_Relay_Multi.xls", "Modulo_IscrizioneSTA2.xls")
        Else
            ' An unknown sender would leave f empty, so the handler stops before resolving a path
            ' from an empty name.
            Exit Sub
        End If
        ' The template path is resolved and checked before the save dialog opens, so the user is
        ' never asked for a destination when there is nothing to copy.
        Dim p As String = Utils.Instance.AppPath(f)
        If Not IO.File.Exists(p) Then
            MessageBox.Show(LM.T("File '{0}' mancante", f), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Dim DlgSave As New SaveFileDialog
        DlgSave.Filter = LM.T("File Excel (*.xls)|*.xls")
        ' The template's own name is offered as the default destination name.
        DlgSave.FileName = f
        If DlgSave.ShowDialog() = DialogResult.OK Then
            Try
                ' Overwrite is True because SaveFileDialog asks to confirm replacing an existing
                ' file by default; without it, File.Copy would throw on a file the user already
                ' agreed to replace. Other failures, such as a denied write, reach the catch
                ' below.
                IO.File.Copy(p, DlgSave.FileName, True)
            Catch ex As Exception
                MsgBoxEx.ShowException(ex.Message, LM.T("Errore"), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            End Try
        End If
    End Sub

    Private Sub mnuStampeGrigliaGruppi_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStampeGrigliaGruppi.Click
        With StampePdf.Instance
            ' The stored UnaCategoriaPerPagina option decides whether each category starts on a
            ' new page.
            .StampaGrigliaGruppi(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina)
        End With
    End Sub


    Private Sub mnuStampeClassificheISF_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuStampeClassificheISF.Click
        Dim dlg As New FrmClassificaISF()
        dlg.ShowDialog()
    End Sub

    Private Sub mnuStampaPettoraliLoghi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStampaPettoraliLoghi.Click
        Dim d As New FrmPettorali2()
        d.ShowDialog()
    End Sub

    Private Sub mnuImportaPuntiRadio_Click(sender As Object, e As EventArgs) Handles mnuImportaPuntiRadio.Click
        ' VerificaV4 runs before the single-instance check, so a failed check blocks opening even
        ' when no window is open.
        If Not VerificaV4(True) Then Exit Sub
        If DlgPuntiRadio IsNot Nothing Then Exit Sub
        DlgPuntiRadio = New frmPuntiRadioObterex
        ' The close handler is attached before Show, so the field is reset however the window
        ' ends.
        AddHandler DlgPuntiRadio.FormClosed, AddressOf FrmPuntiRadioClosed
        ' As an MDI child the window stays non-modal inside the main form. Top and Left are set
        ' after Show so the position applies to the displayed window.
        DlgPuntiRadio.MdiParent = Me
        DlgPuntiRadio.Show()
        DlgPuntiRadio.Top = 130
        DlgPuntiRadio.Left = 0
    End Sub

    Private Sub FrmPuntiRadioClosed(sender As Object, e As FormClosedEventArgs)
        ' Clearing the field lets the next menu click create a new window instead of returning at
        ' the single-instance check.
        DlgPuntiRadio = Nothing
    End Sub

    Private Sub mnuImportaIscrizioniISF_Click(sender As Object, e As EventArgs) Handles mnuImportaIscrizioniISF.Click
        Dim d As New frmImportaIscrizioniISF()
        d.ShowDialog()
    End Sub

    Private Sub mnuAttivazioneModuli_Click(sender As Object, e As EventArgs) Handles mnuAttivazioneModuli.Click, mnuMDAttivazioneModuli.Click
        Dim d As New FrmAttivazioneModulo()
        d.ShowDialog()
        ' AbilitazioniMenu runs after the modal dialog closes, so the enabled menu items reflect
        ' any modules activated or deactivated in it.
        AbilitazioniMenu()
    End Sub

    Private Sub mnuImportaOriStartLink_Click(sender As Object, e As EventArgs) Handles mnuImportaOriStartLink.Click
        Dim lnk = "https://play.google.com/store/apps/details?id=com.example.oristart"
        ' OpenLink opens the store page for the companion app rather than importing anything.
        OpenLink(lnk)
    End Sub

    Private Sub mnuImportaOriStartXml_Click(sender As Object, e As EventArgs) Handles mnuImportaOriStartXml.Click
        Dim o As New FrmImportaOriStart()
        o.ShowDialog()
    End Sub

    Private Sub mnuEseguiObterexReader_Click(sender As Object, e As EventArgs) Handles mnuEseguiObterexReader.Click
        ' The executable path is built from the application directory, so launching does not
        ' depend on the current working directory.
        Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Obterex.CReader.exe"))
    End Sub

    Private Sub ImpostaFileToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuImportaObterexReaderFile.Click
        Dim d As New FrmImpostaFileSportIdent()
        d.Text = LM.T("Imposta file Reader")
        d.ShowDialog()
    End Sub

    ''' <summary>
    ''' Before exporting merged multi-day results, checks that category short names pass FisoWeb's
    ''' check. Yes loads the expected names and re-checks, aborting if any remain invalid; No
    ''' exports with the names as they are; Cancel aborts.
    ''' </summary>
    Private Sub mnuMDEsportaRisultatiGaraUnica_Click(sender As Object, e As EventArgs) Handles mnuMDEsportaRisultatiGaraUnica.Click
        Dim cats As New List(Of DatiCategoria)
        ' The category dictionary's values are copied into a List because the FisoWeb checks take
        ' a list.
        cats.AddRange(Gara.Categorie.Values)
        ' err holds the categories that fail the check; a count of zero means every short name is
        ' accepted.
        Dim err = Managers.FisoWeb.Instance.VerificaNomiBreveCategorieFiso(cats)
        If err.Count > 0 Then
            Select Case MessageBox.Show(LM.T("I nomi categorie brevi devono corrispondere a quelle previste dalla FISO, alcune categorie non hanno il nome breve valido.") + vbCrLf + LM.T("Caricare i nomi corretti?"), "",
                                 MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                Case DialogResult.Yes
                    Managers.FisoWeb.Instance.CaricaNomiBrevi(cats)
                    ' The check is repeated because CaricaNomiBrevi may not replace every name,
                    ' and the export must not run with names still rejected.
                    err = Managers.FisoWeb.Instance.VerificaNomiBreveCategorieFiso(cats)
                    If err.Count > 0 Then
                        MessageBox.Show(LM.T("Non è stato possibile sostituire tutti i nomi brevi.") + vbCrLf +
                        LM.T("Andare nelle categorie e modificare manualmente il nome breve con un nome valido."), "", MessageBoxButtons.OK,
                        MessageBoxIcon.Exclamation)
                        Exit Sub
                    End If

                ' The empty No case falls through to the export, keeping the current short names.
                Case DialogResult.No
                Case DialogResult.Cancel
                    Exit Sub
            End Select
        End If
        FrmWait.Show()
        ' DoEvents lets the wait form paint before the merge blocks the UI thread; ResetWaitForm
        ' then hides it.
        Application.DoEvents()
        ' The data of the multi-day races is merged before the export, so the IOF 3.0 ResultList
        ' is written from the combined data.
        MyEngine.Instance.Progetto.UnisciDatiGareMD()
        ResetWaitForm()
        EsportaIof30(TipoEsportaIof30.Result, "ResultList IOF 3.0 (*.xml)|*.xml")
    End Sub

    Private Sub mnuStampeOrisEntryListByNOC_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisEntryListByNOC.Click
        ' Each ORIS print handler builds a fresh category selection for Gara; the selected
        ' categories go straight to the print call.
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The first argument is True here for the entry list and False in the start list handler
        ' below. The last argument is False here and True only in the handler wired to
        ' mnuStampeDeaflympicsEntryList.
        StampePdf.Instance.StampaOrisGrigliaSocieta(True, dlg.Categorie, False)
    End Sub

    Private Sub mnuStampeOrisStartListByNOC_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListByNOC.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisGrigliaSocieta(False, dlg.Categorie, False)
    End Sub

    Private Sub mnuStampeOrisEntryListByClass_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisEntryListByClass.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisGrigliaCategoria(True, dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisStartListByClassUniversiadi_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListByClassUniversiadi.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisGrigliaCategoriaUniversiadi(True, dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisStartListByClass_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListByClass.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisGrigliaCategoria(False, dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisResult_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResult.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' StampaOrisResult is called with False here and with True from the split time handler, so
        ' one routine produces both reports.
        StampePdf.Instance.StampaOrisResult(False, dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisResultPursuit_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultPursuit.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisResultPuirsuit(dlg.Categorie)
    End Sub


    Private Sub mnuStampeOrisSplitTime_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisSplitTime.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisResult(True, dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisSplitRelay_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisSplitRelay.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisSplitRelay(dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisStartListRelay_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListRelay.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisStartListRelay(dlg.Categorie)
    End Sub

    Private Sub mnuStampeOrisStartListOrder_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListOrder.Click
        ' The options dialog comes first; a single category is asked for only when UnicaLista is
        ' False. Otherwise res stays Nothing and the print covers a single list.
        Dim dlg As New FrmOrdineStampaGriglia()
        Dim res As DatiCategoria = Nothing

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub

        If dlg.UnicaLista = False Then
            Dim d As New Engine.UI.frmSelectCategoria(Gara, True)
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            res = d.Categoria
        End If


        ' Every option from the order dialog is passed through unchanged, together with the
        ' category chosen for a non-single list, or Nothing.
        StampePdf.Instance.StampaOrisStartListOrder(dlg.Ordine, dlg.F1, dlg.AtletiPerRiga, dlg.Inverso, dlg.PosizioneSinistra, dlg.UnicaLista,
            dlg.Time, dlg.StampaPercorso, res)
    End Sub


    Private Sub mnuStampeOrisEntryListWithPhoto_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisEntryListWithPhoto.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' The entry list with photos always uses leg 0; only the start list variants below ask for
        ' a leg.
        StampePdf.Instance.StampaOrisGrigliaCategoriaFoto(True, dlg.Categorie, 0)
    End Sub

    Private Sub mnuStampeOrisStartListWithPhoto_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListWithPhoto.Click
        Dim frazione = 0
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Only relay races (TypeGara.Staffetta) ask for a leg; other race types keep frazione at
        ' 0. Cancelling the leg dialog cancels the whole print.
        If Gara.TipoGara = TypeGara.Staffetta Then
            Dim d As New frmFrazione()
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            frazione = d.Frazione
        End If
        StampePdf.Instance.StampaOrisGrigliaCategoriaFoto(False, dlg.Categorie, frazione)
    End Sub

    Private Sub mnuStampeOrisStartListSignVersion_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisStartListSignVersion.Click
        Dim frazione = 0
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' This uses the same leg selection as the photo start list, feeding the sign sheet print
        ' instead.
        If Gara.TipoGara = TypeGara.Staffetta Then
            Dim d As New frmFrazione()
            If d.ShowDialog() <> DialogResult.OK Then Exit Sub
            frazione = d.Frazione
        End If
        StampePdf.Instance.StampaOrisGrigliaFoglioFirma(False, dlg.Categorie, frazione)
    End Sub


    Private Sub mnuStampeOrisResultRelay_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultRelay.Click
        Dim d As New Engine.UI.frmSelectCategorie(Gara, "Stampa")
        If d.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' StampaOrisResultRelay gets True and leg 0 here; the simple variant passes False, and the
        ' partial variant passes the leg chosen by the user.
        StampePdf.Instance.StampaOrisResultRelay(True, 0, d.Categorie)
    End Sub

    Private Sub mnuStampeOrisResultRelayOnlyFirst_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultRelayOnlyFirst.Click
        Dim d As New Engine.UI.frmSelectCategorie(Gara, "Stampa")
        If d.ShowDialog() <> DialogResult.OK Then Exit Sub

        StampePdf.Instance.StampaOrisResultRelayOnlyFirst(True, d.Categorie)
    End Sub

    Private Sub mnuStampeResultRelayPartial_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultRelayPartial.Click
        ' The partial relay result asks for the leg before the categories; cancelling either
        ' dialog prints nothing.
        Dim d As New frmFrazione()
        If d.ShowDialog() <> DialogResult.OK Then Exit Sub

        Dim d2 As New Engine.UI.frmSelectCategorie(Gara, "Stampa")
        If d2.ShowDialog() <> DialogResult.OK Then Exit Sub

        StampePdf.Instance.StampaOrisResultRelay(True, d.Frazione, d2.Categorie)
    End Sub
    Private Sub mnuStampeOrisResultRelaySimple_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultRelaySimple.Click
        Dim d As New Engine.UI.frmSelectCategorie(Gara, "Stampa")
        If d.ShowDialog() <> DialogResult.OK Then Exit Sub

        StampePdf.Instance.StampaOrisResultRelay(False, 0, d.Categorie)
    End Sub

    Private Sub mnuStampeOrisResultRelaySimpleOnlyFirst_Click(sender As Object, e As EventArgs) Handles mnuStampeOrisResultRelayOnlyFirstSimple.Click
        Dim d As New Engine.UI.frmSelectCategorie(Gara, "Stampa")
        If d.ShowDialog() <> DialogResult.OK Then Exit Sub

        ' StampaOrisResultRelayOnlyFirst gets False here and True in the non-simple handler above.
        StampePdf.Instance.StampaOrisResultRelayOnlyFirst(False, d.Categorie)
    End Sub

    Private Sub mnuStampeOrisEntryList_Click(sender As Object, e As EventArgs) Handles mnuStampeDeaflympicsEntryList.Click
        Dim dlg As New Engine.UI.frmSelectCategorie(Gara, "Stampa")

        If dlg.ShowDialog() <> DialogResult.OK Then Exit Sub
        StampePdf.Instance.StampaOrisGrigliaSocieta(True, dlg.Categorie, True)
    End Sub

    'non utilizzare, solo per test
    Private Sub BranevanVideoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BranevanVideoToolStripMenuItem.Click
        ' Apart from the check for a loaded race, the handler does nothing.
        If Gara Is Nothing Then Exit Sub

    End Sub


    Private Sub mnuMDStampeClassificheClassificaPuntiCircuito_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMDStampeClassificheClassificaPuntiCircuito.Click
        ' If SincronizzaFile returns False, nothing is recalculated or printed.
        If Not SincronizzaFile() Then Exit Sub

        ControllaCalcoloPosizioni()
        ' The final True picks the circuit points ranking; the accorpate handlers below pass the
        ' same flag to StampaClassificaAccorpateMD.
        StampePdf.Instance.StampaClassificaMD(True, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
    End Sub

    Private Sub MnuEsportaMDExcelClassificaPuntiCircuito_Click(sender As Object, e As EventArgs) Handles MnuEsportaMDExcelClassificaPuntiCircuito.Click
        If Not SincronizzaFile() Then Exit Sub

        ControllaCalcoloPosizioni()
        ' Follows the same sync-then-recalculate order as the PDF ranking, so the Excel file
        ' reflects current positions.
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaPuntiCircuitoMD, LM.T("ClassificaPuntiCircuito"))
    End Sub


    ''' <summary>
    ''' Warns only when the race uses TypeSistema.SportIdent, the MostraMessaggioCallero5 option is
    ''' on, and Gara.ControlloCallero5 returns True. Ticking NonMostrare in the message box turns
    ''' the option off, so the warning stops appearing on later calls.
    ''' </summary>
    Public Sub ControlloPuntiGara()
        If Gara.Sistema = TypeSistema.SportIdent Then
            If MyEngine.Instance.Opzioni.MostraMessaggioCallero5 Then
                If Gara.ControlloCallero5() Then
                    Dim f As New FrmCheckMsgBox("Codici punto superiori a 255 non sono compatibile con le Callero5.")
                    f.ShowDialog()
                    If f.NonMostrare Then MyEngine.Instance.Opzioni.MostraMessaggioCallero5 = False
                End If
            End If
        End If
    End Sub


    Private Sub mnuStampaEtichetteStaffetta_Click(ByVal sender As System.Object, ByVal e As EventArgs) Handles mnuStampaEtichetteStaffetta.Click
        Dim d As New FrmEtichetteStaffetta()
        d.ShowDialog()
    End Sub

    Private Sub mnuStatistchePassaggiPunto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStatistchePassaggiPunto.Click
        StampePdf.Instance.StampaPassaggiLanterne()
    End Sub

    Private Sub mnuStampeStatistichePrimoPunto_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStampeStatistichePrimoPunto.Click
        StampePdf.Instance.StampaStatistichePrimoPunto()
    End Sub


    Private Sub mnuMDModificheRapide_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMDModificheRapide.Click
        Dim d As New FrmModifiche()
        d.ShowDialog()
    End Sub

    Private Sub mnuStampaClassificaPerPercorso_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStampaClassificaPerPercorso.Click
        ' Passes Nothing in place of a specific course, unlike the selection handler below, which
        ' passes the chosen course.
        StampePdf.Instance.StampaClassifichePercorsi(Nothing)
    End Sub

    Private Sub mnuStampaClassificaPercorsoSelezione_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStampaClassificaPercorsoSelezione.Click
        Dim d As New FrmSelPercorso()
        ' The dialog result is ignored; a Percorso left as Nothing is treated as no selection and
        ' nothing is printed.
        d.ShowDialog()
        If d.Percorso IsNot Nothing Then
            StampePdf.Instance.StampaClassifichePercorsi(d.Percorso)
        End If
    End Sub

    Private Sub mnuStampaPodioPercorsi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuStampaPodioPercorsi.Click
        StampePdf.Instance.StampaPodioPercorsi()
    End Sub

    Private Sub mnuEsportaExcelClassificaPercorsi_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuEsportaExcelClassificaPercorsi.Click
        ' Unlike the multi-day exports, this does not call SincronizzaFile or
        ' ControllaCalcoloPosizioni first.
        SalvaXls.Instance.Esporta(TipoEsportaXls.ClassificaPercorsi, "ClassificaPercorsi")
    End Sub

    Private Sub mnuEseguiObterexTS_Click(sender As Object, e As EventArgs) Handles mnuEseguiObterexTS.Click
        Process.Start(IO.Path.Combine(My.Application.Info.DirectoryPath, "Obterex.TS.exe"))
    End Sub

    Private Sub CartellinoToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailCartellino.Click
        ' Three trail card handlers reuse FrmEtichetteStaffetta, differing only in the
        ' TipoStampaEtichetta value passed to it.
        Dim dlg As New FrmEtichetteStaffetta(TipoStampaEtichetta.CartellinoTrail)
        dlg.ShowDialog()
    End Sub

    Private Sub mnuStampeCartellinoRisporte_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailCartellinoRisposte.Click
        Dim dlg As New FrmEtichetteStaffetta(TipoStampaEtichetta.CartellinoTrailPercorso)
        dlg.ShowDialog()
    End Sub

    Private Sub mnuStampeTrailCartellinoGSS_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailCartellinoGSS.Click
        Dim dlg As New FrmEtichetteStaffetta(TipoStampaEtichetta.CartellinoTrailGSS)
        dlg.ShowDialog()
    End Sub

    Private Sub mnuStampeTrailCartellinoGSSVuoto_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailCartellinoGSSVuoto.Click
        ' GetFreeFile supplies the output path; the PDF is opened only when
        ' ExpPDFCartellinoTrailGSS reports success.
        Dim s = GetFreeFile("Stampa", "pdf")
        If ExpPDF2.Instance.ExpPDFCartellinoTrailGSS(s) Then
            OpenLink(s)
        End If
    End Sub

    Private Sub mnuEsportaExcelTrofeoPiemonteGiovani_Click(sender As Object, e As EventArgs) Handles mnuEsportaExcelTrofeoPiemonteGiovani.Click
        Dim d As New FrmExportFPG()
        d.ShowDialog()
    End Sub

    Private Sub mnuMDEventoCategorieAccorpate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMDEventoCategorieAccorpate.Click
        Dim dlg As New frmCategorieAccorpate
        dlg.ShowDialog()
    End Sub

    Private Sub mnuMDStampeAccorpateClassificheClassificaTempo_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMDStampeAccorpateClassificheClassificaTempo.Click
        ' Checks run in order: accorpate categories exist, the file is synchronised, and discard
        ' races are zero. Each failure stops before any recalculation.
        If Gara.Accorpate.Count <= 0 Then
            MessageBox.Show(LM.T("Nessuna categoria accorpata da stampare."), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not SincronizzaFile() Then Exit Sub

        ' A time ranking cannot use discard races, so any GareScarto above 0 blocks the print
        ' until it is set to 0 and rankings are recalculated.
        If MyEngine.Instance.Progetto.GaraMain.GareScarto > 0 Then
            MessageBox.Show(LM.T("Per la classifica a tempo non è possibile utilizzare le gare di scarto.") + vbCrLf +
            LM.T("Modificare le gare di scarto a 0 e ricalcolare le classifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        ControllaCalcoloPosizioni()
        ' The first argument is False for time, while the points handlers pass True; the last
        ' argument is True only in the circuit points handler.
        StampePdf.Instance.StampaClassificaAccorpateMD(False, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub

    Private Sub mnuMDStampeAccorpateClassificheClassificaPunti_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMDStampeAccorpateClassificheClassificaPunti.Click
        If Gara.Accorpate.Count <= 0 Then
            MessageBox.Show(LM.T("Nessuna categoria accorpata da stampare."), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not SincronizzaFile() Then Exit Sub

        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaClassificaAccorpateMD(True, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False)
    End Sub


    Private Sub mnuMDStampeAccorpateClassificheClassificaPuntiCircuito_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuMDStampeAccorpateClassificheClassificaPuntiCircuito.Click
        If Gara.Accorpate.Count <= 0 Then
            MessageBox.Show(LM.T("Nessuna categoria accorpata da stampare."), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        If Not SincronizzaFile() Then Exit Sub

        ControllaCalcoloPosizioni()
        StampePdf.Instance.StampaClassificaAccorpateMD(True, True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, True)
    End Sub

    Private Sub mnuStampeTrailClassifiche_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassifiche.Click
        ' The flags after the category are toggled one per handler below: the third by the podium
        ' handler, the fourth by the extended ones, the fifth by the relay ones and the sixth by
        ' the accorpate one. The first is True when no single category is given.
        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, False, False, False)
    End Sub

    Private Sub mnuStampeTrailClassificaCategoria_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificaCategoria.Click
        Dim d As New FrmSelCategorie()
        ' A Categoria left as Nothing after the dialog means no selection, and nothing is printed.
        d.ShowDialog()

        If d.Categoria IsNot Nothing Then
            StampePdf.Instance.StampaClassificaTrail(False, d.Categoria, False, False, False, False)
        End If
    End Sub

    Private Sub mnuStampeTrailPodio_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailPodio.Click
        StampePdf.Instance.StampaClassificaTrail(True, Nothing, True, False, False, False)
    End Sub
    Private Sub mnuStampeTrailClassificheEstesa_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheEstesa.Click
        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, True, False, False)
    End Sub
    Private Sub mnuStampeTrailClassificheCategoriaEstesa_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheCategoriaEstesa.Click
        Dim d As New FrmSelCategorie()
        d.ShowDialog()

        If d.Categoria IsNot Nothing Then
            StampePdf.Instance.StampaClassificaTrail(False, d.Categoria, False, True, False, False)
        End If
    End Sub
    Private Sub mnuStampeTrailClassificheStaffette_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheStaffette.Click
        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, False, True, False)
    End Sub
    Private Sub mnuStampeTrailClassificaEstesaAccorpate_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificaEstesaAccorpate.Click
        ' The extended accorpate ranking needs at least one accorpate category; otherwise it warns
        ' and stops.
        If Gara.Accorpate.Count <= 0 Then
            MessageBox.Show(LM.T("Categorie accorpate mancanti."), LM.T("Stampa"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        StampePdf.Instance.StampaClassificaTrail(True, Nothing, False, True, False, True)
    End Sub

    Private Sub mnuStampeTrailClassificheStaffetteCategorie_Click(sender As Object, e As EventArgs) Handles mnuStampeTrailClassificheStaffetteCategorie.Click
        Dim d As New FrmSelCategorie()
        d.ShowDialog()

        If d.Categoria IsNot Nothing Then
            StampePdf.Instance.StampaClassificaTrail(False, d.Categoria, False, False, True, False)
        End If
    End Sub


    Private Sub mnuEsportaANTFileConfigurazione_Click(sender As Object, e As EventArgs) Handles mnuEsportaANTFileConfigurazione.Click
        Dim d As New FrmEsportaANTConfig()

        ' ModificaFile is called only when the dialog returns OK, so cancelling leaves the project
        ' untouched by this handler.
        If d.ShowDialog() = DialogResult.OK Then
            ModificaFile()
        End If
    End Sub

    Private Sub mnuEsportaANTStartList_Click(sender As Object, e As EventArgs) Handles mnuEsportaANTStartList.Click
        Dim d As New SaveFileDialog()
        d.Filter = "ANT Ini File (*.ini)|*.ini"
        If d.ShowDialog() <> DialogResult.OK Then Exit Sub
        ' Export errors are shown in a message box instead of propagating out of the click
        ' handler.
        Try
            ANTExport.Instance.ExportStartList(d.FileName, Gara)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub mnuImportaANTAutomatica_Click(sender As Object, e As EventArgs) Handles mnuImportaANTAutomatica.Click
        ' Follows the same single-instance MDI pattern as the radio points window, but without the
        ' VerificaV4 check.
        If DlgANT IsNot Nothing Then Exit Sub
        DlgANT = New frmImportaANT
        AddHandler DlgANT.FormClosed, AddressOf FrmANTClosed
        DlgANT.MdiParent = Me
        DlgANT.Show()
        DlgANT.Top = 130
        DlgANT.Left = 0
    End Sub


    Private Sub FrmANTClosed(sender As Object, e As FormClosedEventArgs)
        DlgANT = Nothing
    End Sub


    Private Sub mnuImportaANTFile_Click(sender As Object, e As EventArgs) Handles mnuImportaANTFile.Click
        Dim d As New FrmImportaANTManuale()
        d.ShowDialog()
    End Sub

    Private Sub mnuEsportaJsonClassificheTrailO_Click(sender As Object, e As EventArgs) Handles mnuEsportaJsonClassificheTrailO.Click, mnuEsportaJsonClassificheTrailORisposte.Click
        If Not SincronizzaFile() Then Exit Sub
        Dim ds As New SaveFileDialog()
        ds.Filter = LM.T("Classifiche JSON (*.json)|*.json")
        If ds.ShowDialog() = DialogResult.OK Then
            ' Two menu items share this handler; the fourth argument is True only for the Risposte
            ' item, while the empty string and the final False are fixed.
            ExportJson.Instance.TrailData(ds.FileName, Gara, "", sender Is mnuEsportaJsonClassificheTrailORisposte, False)
        End If
    End Sub

    Private Sub mnuStampeNumeriStazioni_Click(sender As Object, e As EventArgs) Handles mnuStampeNumeriStazioni.Click
        Dim d As New FrmStampaNumeriStazioni
        d.ShowDialog()
    End Sub

    Private Sub mnuEseguiUanStation_Click(sender As Object, e As EventArgs) Handles mnuEseguiUanStation.Click
        Dim d As New FrmUanStation
        d.ShowDialog()
    End Sub

    Private Sub mnuVerificaPM_Click(sender As Object, e As EventArgs) Handles mnuUtilitaVerificaPM.Click
        ' The same FrmVerificaPM form is opened with True here and False for the backup recovery
        ' item; both are gated on VerificaV4.
        If Not VerificaV4(True) Then Exit Sub
        Dim f As New Obterex.Reader.Forms.FrmVerificaPM(True)
        f.ShowDialog()
    End Sub

    Private Sub mnuUtilitaRecuperaScarichiDaBackup_Click(sender As Object, e As EventArgs) Handles mnuUtilitaRecuperaScarichiDaBackup.Click
        If Not VerificaV4(True) Then Exit Sub
        Dim f As New Obterex.Reader.Forms.FrmVerificaPM(False)
        f.ShowDialog()
    End Sub
End Class
