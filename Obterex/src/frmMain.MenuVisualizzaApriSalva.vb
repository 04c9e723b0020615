' Handles the main window's menu commands: printing grids, clubs and split sheets, time entry,
' lists and views, and the File menu. It also opens, saves, backs up and locks race files. Most
' view and print handlers first check SincronizzaFile or Gara.StatoGara and stop when that check
' fails, then show a modal form or call StampaPDF. Opening goes through Apri, which removes the
' old lock, converts .og3 files, loads the project, enforces version limits and only then writes a
' new lock. Saving goes through SalvaFile, which rotates numbered .bak copies of the current file,
' writes the project and then copies it to any extra backup paths. Slave mode skips both saving
' and locking.
Imports System.IO
Imports Evnovo.Windows
Imports Obterex.Engine.Dati
Imports Obterex.Engine.Enums
Imports Obterex.Engine.Managers
Imports Obterex.Prints

Partial Friend Class frmMain
	Inherits System.Windows.Forms.Form

#Region "Menù Griglie"

	''' <summary>
	''' Virtual Form: Stampa Griglia Completa
	''' </summary>
	Public Sub MnuStampeGrigliaCompleta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeGrigliaCompleta.Click
		' Nothing for both category and club selects the whole grid; the print mode is the only
		' difference from the grid-with-minutes command.
		StampaPDF(PDF.TipoStampaPDF.Griglia, Nothing, Nothing, True, False)
	End Sub

	''' <summary>
	''' Virtual Form: Stampa Griglia con Minuti
	''' </summary>
	Public Sub MnuStampeGrigliaMinuti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeGrigliaMinuti.Click
		StampaPDF(PDF.TipoStampaPDF.Griglia2, Nothing, Nothing, True, False)
	End Sub

	''' <summary>
	''' Virtual Form: Stampa Griglia di una Categoria
	''' </summary>
	Public Sub MnuStampeGrigliaSeleziona_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeGrigliaSeleziona.Click
		Dim frm As FrmSelCategorie
		frm = New FrmSelCategorie
		' A cancelled dialog and an OK with no category chosen both end the command without
		' printing.
		If frm.ShowDialog <> DialogResult.OK Then Exit Sub
		If frm.Categoria Is Nothing Then Exit Sub
		' Once the grid has been saved, the user may print the original grid times instead: Yes
		' prints GrigliaOriginale and returns, and any other answer falls through to the normal
		' per-category grid.
		If Gara.GrigliaSalvata Then
			If MessageBox.Show(LM.T("Stampare i tempi di griglia originali?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
				StampaPDF(PDF.TipoStampaPDF.GrigliaOriginale, frm.Categoria, Nothing, True, False)
				Exit Sub
			End If
		End If
		StampaPDF(PDF.TipoStampaPDF.GrigliaCategorie, frm.Categoria, Nothing, True, False)
	End Sub

	''' <summary>
	''' Virtual Form: Stampa Griglia Tutte
	''' </summary>
	Public Sub MnuStampeGrigliaTutte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeGrigliaTutte.Click
		' Same choice as for a single category, with Nothing as the category so that every
		' category is printed.
		If Gara.GrigliaSalvata Then
			If MessageBox.Show(LM.T("Stampare i tempi di griglia originali?"), "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
				StampaPDF(PDF.TipoStampaPDF.GrigliaOriginale, Nothing, Nothing, True, False)
				Exit Sub
			End If
		End If
		StampaPDF(PDF.TipoStampaPDF.GrigliaCategorie, Nothing, Nothing, True, False)
	End Sub

	''' <summary>
	''' Virtual Form: Assegnazione numero categoria MTBO
	''' </summary>
	Public Sub MnuStampeMTBO_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeMTBO.Click
		' SincronizzaFile works as a gate: when it returns False the numbering form is not shown.
		If Not SincronizzaFile() Then Exit Sub
		Dim frm As New FrmNumeroMTBO
		frm.ShowDialog()
	End Sub

#End Region

#Region "Menù Società"

	''' <summary>
	''' Virtual Form: Stampa Elenco Società
	''' </summary>
	Public Sub MnuStampeSocietaElenco_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeSocietaElenco.Click, mnuMDSocietaElenco.Click
		If Not SincronizzaFile() Then Exit Sub
		StampaElencoSocietaPDF(False)
	End Sub

	''' <summary>
	''' Virtual Form: Stampa story di una società
	''' </summary>
	Public Sub MnuStampeSocietaSeleziona_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeSocietaSeleziona.Click, mnuMDStampeSocietaSeleziona.Click
		Dim frm As FrmSocietaEx
		frm = New FrmSocietaEx
		If frm.ShowDialog = DialogResult.OK Then
			' The chosen club goes in the third argument and the category stays Nothing; the
			' all-clubs command passes Nothing for both.
			StampaPDF(PDF.TipoStampaPDF.GrigliaSocieta, Nothing, frm.Societa, True, False)
		End If
	End Sub

	''' <summary>
	''' Virtual Form: Stampa story di tutte le società
	''' </summary>
	Public Sub MnuStampeSocietàTutte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeSocietàTutte.Click, mnuMDStampeSocietaTutte.Click
		StampaPDF(PDF.TipoStampaPDF.GrigliaSocieta, Nothing, Nothing, True, False)
	End Sub
	''' <summary>
	''' Genera le griglie senza il nome della società associata agli atleti
	''' </summary>
	Private Sub MnuStampeSocietaSenza_Click(sender As Object, e As EventArgs) Handles MnuStampeSocietaSenza.Click
		If Not SincronizzaFile() Then Exit Sub
		' Calls the print manager directly instead of StampaPDF and takes the
		' one-category-per-page choice from the program options.
		StampePdf.Instance.StampaGriglieSocieta(True, Nothing, MyEngine.Instance.Opzioni.UnaCategoriaPerPagina, False, False, True, False)
	End Sub

#End Region

#Region "Menù Splint"

	''' <summary>
	''' Virtual Form: Stampa Classica Splint di una categoria
	''' </summary>
	Public Sub MnuStampeSplintCategoria_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeSplintCategoria.Click
		Dim frm As FrmSelCategorie
		frm = New FrmSelCategorie
		If frm.ShowDialog <> DialogResult.OK Then Exit Sub
		If frm.Categoria Is Nothing Then Exit Sub
		' Nothing is printed when the dialog is cancelled or no category is chosen; the
		' all-categories command passes Nothing instead of a category.
		StampaPDF(PDF.TipoStampaPDF.ClassicaSplint, frm.Categoria, Nothing, True, False)
	End Sub

	''' <summary>
	''' Virtual Form: Stampa Classica Splint di tutte le categorie
	''' </summary>
	Public Sub MnuStampeSplintTutte_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuStampeSplintTutte.Click
		StampaPDF(PDF.TipoStampaPDF.ClassicaSplint, Nothing, Nothing, True, False)
	End Sub

#End Region

#Region "Menù Tempi"

	''' <summary>
	''' Virtual Form: Inserimento di un nuovo arrivo
	''' </summary>
	Public Sub MnuTempi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuTempi.Click
		' Trail races use a dedicated control form; every other race type uses the normal
		' arrival-time form.
		If Gara.TipoGara = TypeGara.Trail Then

			Dim frm As New frmControlloTrail

			frm.ShowDialog()
		Else
			Dim frm As New frmTempoArrivo

			frm.ShowDialog()
		End If
	End Sub


#End Region

#Region "Menù Utilità"

	''' <summary>
	''' Virtual Form: Elenco degli atleti
	''' </summary>
	Public Sub MnuUtilitaElencoAtleti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuUtilitaElencoAtleti.Click, MnuMDElencoAlteti.Click
		' The list form depends on where the athlete archive is kept: the Ex form when the lists
		' use a database, the plain form otherwise.
		If Elenchi.Instance.UsaDatabase Then
			Dim frm As New FrmElencoAtletiEx
			frm.ShowDialog()
		Else
			Dim frm As New FrmElencoAtleti
			frm.ShowDialog()
		End If
	End Sub

	''' <summary>
	''' Virtual Form: Elenco delle nazioni
	''' </summary>
	Public Sub MnuUtilitaElencoNazioni_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuUtilitaElencoNazioni.Click, MnuMDElencoNazioni.Click
		Dim frm As New FrmElencoNazioni
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' Virtual Form: Assegnazione nuovi pettorali
	''' </summary>
	Public Sub MnuUtilitaRiassegnaPettorali_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuUtilitaRiassegnaPettorali.Click
		Dim frm As New frmPettorali
		frm.ShowDialog()
	End Sub

#End Region

#Region "Menù Visualizza"

	''' <summary>
	''' Barra degli stati
	''' </summary>
	Public Sub mnuViewStatusBar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewStatusBar.Click
		' The menu check is flipped first and the bar's visibility is copied from it, so the two
		' never drift apart.
		mnuViewStatusBar.Checked = Not mnuViewStatusBar.Checked
		sbStatusBar.Visible = mnuViewStatusBar.Checked
	End Sub

	''' <summary>
	''' Barra degli strumenti
	''' </summary>
	Public Sub mnuViewToolbar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuViewToolbar.Click
		mnuViewToolbar.Checked = Not mnuViewToolbar.Checked
		tbToolBar.Visible = mnuViewToolbar.Checked
	End Sub

	''' <summary>
	''' Visualizzazione delle classifiche
	''' </summary>
	Public Sub MnuVisualizzaClassifiche_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaClassifiche.Click
		' Rankings open only from the start onwards. Case Is >= relies on the enum order, so
		' Partenza and any later state reach the form, while each listed earlier state gets its
		' own message.
		Select Case Gara.StatoGara
			Case TypeStatoGara.FileNonAperto
				MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File."), MsgBoxStyle.Exclamation, "Obterex")
			Case TypeStatoGara.FileNuovo, TypeStatoGara.CategorieInserite, TypeStatoGara.PercorsiInseriti, TypeStatoGara.AtletiInseriti, TypeStatoGara.Griglie
				MsgBox(LM.T("Impossibile visualizzare le classifiche pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
			Case TypeStatoGara.PreGaraChiuso
				MsgBox(LM.T("Impossibile visualizzare le classifiche non ancora stata data la partenza."), MsgBoxStyle.Exclamation, "Obterex")
			Case Is >= TypeStatoGara.Partenza
				If Not SincronizzaFile() Then Exit Sub

				Dim frm As New FrmClassifiche
				frm.ShowDialog()
		End Select
	End Sub

	''' <summary>
	''' Visualizzazione delle classifiche per società
	''' </summary>
	Public Sub MnuVisualizzaClassSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaClassSocieta.Click
		If Not SincronizzaFile() Then Exit Sub
		Dim frm As New frmClassificaSocieta
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' Visualizzazione dei tempi cronologici
	''' </summary>
	Public Sub MnuVisualizzaCronologico_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaCronologico.Click
		' Same state check as the rankings view, applied to the chronological arrival list.
		Select Case Gara.StatoGara
			Case TypeStatoGara.FileNonAperto
				MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File."), MsgBoxStyle.Exclamation, "Obterex")
			Case TypeStatoGara.FileNuovo, TypeStatoGara.CategorieInserite, TypeStatoGara.PercorsiInseriti, TypeStatoGara.AtletiInseriti, TypeStatoGara.Griglie
				MsgBox(LM.T("Impossibile visualizzare il cronologico pre-gara non ancora chiuso."), MsgBoxStyle.Exclamation, "Obterex")
			Case TypeStatoGara.PreGaraChiuso
				MsgBox(LM.T("Impossibile visualizzare il cronologico non ancora stata data la partenza."), MsgBoxStyle.Exclamation, "Obterex")
			Case Is >= TypeStatoGara.Partenza
				If Not SincronizzaFile() Then Exit Sub

				Dim frm As New FrmCronologico
				frm.ShowDialog()
		End Select

	End Sub

	''' <summary>
	''' Visualizzazione delle griglie complete
	''' </summary>
	Public Sub MnuVisualizzaGrigliaCompleta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaGrigliaCompleta.Click
		If Not SincronizzaFile() Then Exit Sub

		' True selects the complete-grid mode of the editor, which also gets its own window title.
		Dim frm As New frmModificaGriglie(True)
		frm.Text = LM.T("Griglie")
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' Visualizzazione delle griglie
	''' </summary>
	Public Sub mnuVisualizzaGriglie_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuVisualizzaGriglie.Click
		' Grids of type Lancio are edited through the time editor; other grid types open the grid
		' editor in its non-complete mode.
		If Gara.TipoGriglia = GrigliaType.Lancio Then
			Dim frm As New FrmModificaTempo
			frm.ShowDialog()
		Else
			Dim frm As New frmModificaGriglie(False)
			frm.ShowDialog()
		End If
	End Sub

	''' <summary>
	''' Visualizzazione dei pagamenti
	''' </summary>
	Public Sub MnuVisualizzaPagamenti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaPagamenti.Click
		' Reuses the Gara menu handler and passes that menu item as sender, so both commands
		' behave the same.
		MnuGaraGestionePagamenti_Click(MnuGaraGestionePagamenti, New EventArgs())
	End Sub

	''' <summary>
	''' Virtual Form: Visualizzazione società
	''' </summary>
	Public Sub MnuVisualizzaSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaSocieta.Click
		If Not SincronizzaFile() Then Exit Sub

		Dim frm As New FrmIncasso
		frm.ShowDialog()
	End Sub

	''' <summary>
	''' Virtual Form: Visualizzazione statistiche
	''' </summary>
	Public Sub MnuVisualizzaStatistiche_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuVisualizzaStatistiche.Click
		Dim frm As New FrmStatistiche
		frm.ShowDialog()
	End Sub

#End Region

#Region "Menù Categorie"

	''' <summary>
	''' Percorsi e abbinamenti fra le categorie
	''' </summary>
	Public Sub MnuPercorsi_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MnuPercorsi.Click
		Dim frm As frmPercorsiCategorie
		frm = New frmPercorsiCategorie
		frm.ShowDialog()

		' Once athletes exist, changes to courses can break the category pairings, so the pairings
		' are checked again after the form closes, whatever its result.
		If Gara.StatoGara >= TypeStatoGara.AtletiInseriti Then
			Helpers.Instance.ControlloAbbinamentoCategorie()
		End If
	End Sub

#End Region

#Region "Menù Help"

	''' <summary>
	''' Informazioni sul programma
	''' </summary>
	Public Sub mnuHelpAbout_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuHelpAbout.Click, MnuMDHelpAbout.Click
		Dim frm As frmAbout
		frm = New frmAbout
		frm.ShowDialog()
	End Sub

#End Region

#Region "Menù File"
	''' <summary>
	''' Chiusura di Obterex
	''' </summary>
	Public Sub mnuFileExit_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileExit.Click, MnuMDFileEsci.Click
		Close()
	End Sub

	''' <summary>
	''' Apertura del file di una gara
	''' </summary>
	Public Sub mnuFileOpen_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileOpen.Click, MnuMDFileApri.Click
		' CheckSave returns False only when the user cancels the save prompt, and then nothing is
		' opened.
		If Not CheckSave() Then Exit Sub

		Dim OpenDialog1 As New OpenFileDialog
		' Both the current .og4 format and the older .og3 format are offered; Apri converts .og3
		' files before loading them.
		OpenDialog1.Filter = "Gara Obterex (*.og4)|*.og4|Gara Obterex 3 (*.og3)|*.og3"
		OpenDialog1.ShowReadOnly = False
		OpenDialog1.FileName = ""
		If OpenDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
			ApriFileWaitForm(OpenDialog1.FileName)
			' The chosen path is added to the recent files after ApriFileWaitForm returns, with no
			' check of its outcome.
			AggiornaFilesRecenti(OpenDialog1.FileName)
		End If
	End Sub

	''' <summary>
	''' Inizio di una nuova gara
	''' </summary>
	Public Sub mnuFileNew_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnuFileNew.Click, MnuMDFileNuovo.Click
		' The value 7 is MsgBoxResult.No, so with no unsaved changes the code goes straight to
		' creating the project. OkCancel (1) Or AbortRetryIgnore (2) gives style 3, the same value
		' as YesNoCancel, so the prompt returns Yes (6), No (7) or Cancel (2).
		Dim result As Short = 7
		Dim eng = MyEngine.Instance
		If eng.ProgettoAperto And eng.ProgettoModificato Then result = MsgBox(LM.T("Il File {0} è stato modificato. Salvare le modifiche?", MyEngine.Instance.NomeFile), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, LM.T("Salvare?"))

		' Yes saves through SalvaFile and the engine and then continues as No; Cancel matches
		' neither branch and leaves the current project untouched.
		If result = MsgBoxResult.Yes Then
			SalvaFile()
			eng.SalvaProgetto()
			result = MsgBoxResult.No
		End If

		If result = MsgBoxResult.No Then
			' This is the default project type when the user is not asked. Only an Ultimate build
			' that is not Lite offers the choice, and cancelling that picker aborts the command.
			Dim oldType = Engine.Enums.TypeProgetto.SingleDay
			'Se mi trovo nella versione ultimate devo richiedere cosa vuole realizzare l'utente
			'Se mi trovo sulla versione Lite la gara di default è una gara normale
			If TipoVersione = TypeVersione.Ultimate AndAlso Not Lite Then
				Dim frm As New FrmTipoGara
				If frm.ShowDialog <> DialogResult.OK Then Exit Sub
				oldType = frm.TipoProgetto
			End If

			Dim oldPercorso As String = MyEngine.Instance.PercorsoFile
			' The old file's lock is released before the new project replaces it; the lock is
			' written again below if the user backs out.
			RemoveLock(oldPercorso)

			' The previous project is kept so it can be reopened if the new race's setup form is
			' cancelled.
			Dim oldProgetto As DatiProgetto = eng.Progetto
			Dim newProgetto As New DatiProgetto(oldType)

			Dim confirm As DialogResult

			' The new project is installed in the engine before any setup form is shown; a cancel
			' further down closes it again.
			eng.NuovoProgetto(newProgetto)
			confirm = DialogResult.Cancel

			' Single-day projects get one race and the race editor. Other types get a main race,
			' which also becomes the current Gara, and are edited through the event form.
			If oldType = Engine.Enums.TypeProgetto.SingleDay Then
				newProgetto.Gara = newProgetto.CreaNuovaGara
				Dim frm As New FrmModificaGara(newProgetto)
				confirm = frm.ShowDialog
			Else
				newProgetto.GaraMain = newProgetto.CreaGaraMain()
				newProgetto.Gara = newProgetto.GaraMain
				Dim frm As New FrmModificaEvento
				confirm = frm.ShowDialog
			End If

			If confirm = Windows.Forms.DialogResult.OK Then
				Text = LM.T("Obterex - Gestione Gare")
				Dim xx As DateTime = Date.Now
				' The condition holds for every day of month 12 and for days 1 to 6 of month 1:
				' day 3 of month 1 passes, day 7 does not.
				If (xx.Day >= 1 AndAlso xx.Month = 12) Or (xx.Day <= 6 AndAlso xx.Month = 1) Then
					Try
						' Extracts the image embedded in the engine assembly to a temp file and
						' sets it as the project's PDF image; any failure is ignored and the new
						' race continues without it.
						Dim tmpfile As String = Engine.Utils.Instance.GetTempPath("PdfNatale.bmp")
						'estrae il file delle immagini per la stampa in pdf (manifestazione)
						Evnovo.Utils.Instance.SaveResourceFile(GetType(DatiGara).Assembly, "Obterex.Engine.Immagini.PdfNatale.bmp", tmpfile)
						MyEngine.Instance.Progetto.SetImage(tmpfile, ImageResType.Pdf)
					Catch
					End Try
				End If
			Else
				' On cancel the new project is discarded, and the previous one, if any, is
				' reopened and locked again, since its lock was removed above.
				eng.ChiudiProgetto()
				If (oldProgetto IsNot Nothing) Then
					eng.ApriProgetto(oldProgetto)
					If Not String.IsNullOrEmpty(oldPercorso) Then LockFile(oldPercorso)
				End If
			End If

			' Runs whether or not the new race was confirmed, so the UI shows whichever project is
			' now current.
			CambiaStato()
		End If
	End Sub

	''' <summary>
	''' Salvataggio della gara in un nuovo file
	''' </summary>
	Public Sub SalvaConNome()
		' Save As needs an open race; a missing Gara counts as no file open.
		If Gara Is Nothing OrElse Gara.StatoGara = TypeStatoGara.FileNonAperto Then
			MsgBox(LM.T("Nessun file aperto. Selezionare 'Nuovo' o 'Apri' dal menù File."), MsgBoxStyle.Exclamation, "Obterex")
			Exit Sub
		End If

		Dim SaveDialog1 As New SaveFileDialog
		SaveDialog1.FileName = ""
		SaveDialog1.Filter = "Gara Obterex (*.og4)|*.og4"
		SaveDialog1.OverwritePrompt = True
		If SaveDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
			' The lock on the old path is released because the race lives at the new path from now
			' on.
			RemoveLock(MyEngine.Instance.PercorsoFile)
			Text = LM.T("Obterex - Gestione Gare - {0}", IIf(MyEngine.Instance.Opzioni.MostraPercorsoCompleto, SaveDialog1.FileName, Path.GetFileName(SaveDialog1.FileName)))
			' Cleared before SalvaFile so that the call writes to the chosen path instead of
			' returning here for another Save As.
			MyEngine.Instance.BackupAperto = False
			SalvaFile(SaveDialog1.FileName)
			AggiornaFilesRecenti(SaveDialog1.FileName)
		End If
	End Sub

	''' <summary>
	''' Salvataggio della gara sul file corrente
	''' </summary>
	Public Sub SalvaFile()
		' An empty current path makes SalvaFile fall back to Save As.
		SalvaFile(MyEngine.Instance.PercorsoFile)
	End Sub

	''' <summary>
	''' Salvataggio della gara su un file specificato
	''' </summary>
	Public Sub SalvaFile(percorso As String)

		'Se sono in modalità slave non salvo e basta
		If Slave Then Exit Sub

		' A missing path or an open backup both route to Save As, so a backup is never overwritten
		' in place. Save As clears the backup flag and passes a real path, so the two methods do
		' not loop.
		If String.IsNullOrEmpty(percorso) Or MyEngine.Instance.BackupAperto Then
			SalvaConNome()
		Else
			' Any failure while rotating backups is swallowed, so the real save still takes place.
			Try
				'Sistema i file di backup
				If File.Exists(MyEngine.Instance.PercorsoFile) Then
					Dim fileDestSen As String
					' Backups are named from the base file name plus .bak plus a level number, in
					' the backup folder: Gara.og4 gives Gara.bak1, Gara.bak2 and so on.
					fileDestSen = Path.Combine(MyEngine.Instance.CartellaBackup, Path.GetFileNameWithoutExtension(MyEngine.Instance.PercorsoFile) & ".bak")

					Dim i, c As Integer
					c = MyEngine.Instance.Opzioni.LivelliBackup
					' Shifts each level up by one, starting from the top. With LivelliBackup = 3
					' it deletes .bak3 and moves .bak2 to .bak3, then moves .bak1 to .bak2,
					' leaving room for the new .bak1. With a value below 2 the loop does not run
					' and only .bak1 is overwritten.
					For i = c To 2 Step -1
						Dim fileSource As String = String.Format("{0}{1}", fileDestSen, i)
						Dim fileDest As String = String.Format("{0}{1}", fileDestSen, i - 1)
						If File.Exists(fileSource) Then
							File.Delete(fileSource)
						End If
						If File.Exists(fileDest) Then
							File.Move(fileDest, fileSource)
						End If
					Next

					File.Copy(MyEngine.Instance.PercorsoFile, fileDestSen & "1", True)
				End If
			Catch
			End Try

			' Only a failure of the project save itself is reported, and it ends the method before
			' any extra copies are made.
			Try
				'Salva il file normale
				MyEngine.Instance.SalvaProgetto(percorso)
				MyEngine.Instance.BackupAperto = False
				' Resets toolbar item 2 and status bar item 4 the same way Apri does after
				' loading.
				tbToolBar.Items(2).Enabled = False
				sbStatusBar.Items(4).Text = ""
			Catch ex As Exception
				MsgBoxEx.ShowException(ex.Message, LM.T("Errore salvataggio file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
				Exit Sub
			End Try

			' Each extra backup path receives a copy of the file just written. A failed copy is
			' reported only when the project asks for it, and it does not stop the remaining
			' copies.
			If MyEngine.Instance.Progetto.FilesBackup.Count > 0 Then
				For Each fileBackup As String In MyEngine.Instance.Progetto.FilesBackup
					Try
						File.Copy(percorso, fileBackup, True)
					Catch ex As Exception
						If (MyEngine.Instance.Progetto.MostraErroreCopia) Then
							MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione copia di backup."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
						End If
					End Try
				Next
			End If
		End If
	End Sub

	''' <summary>
	''' Salva una copia del file, nello stato della gara corrente
	''' </summary>
	Friend Sub SalvaBackupStato(situazione As TypeStatoGara)
		'Se non esiste il file non me lo posso portare dietro
		If Not File.Exists(MyEngine.Instance.PercorsoFile) Then Exit Sub

		'Se il salvataggio automatico è disattivato non lo faccio
		If Not MyEngine.Instance.Opzioni.SalvataggioAutomatico Then Exit Sub

		' Only four states produce a snapshot, each with its own suffix; any other state returns
		' without copying.
		Dim nomeExtra As String = ""
		Select Case situazione
			Case TypeStatoGara.Griglie
				nomeExtra = "_Griglie"
			Case TypeStatoGara.PreGaraChiuso
				nomeExtra = "_PreGara"
			Case TypeStatoGara.Partenza
				nomeExtra = "_Partenza"
			Case TypeStatoGara.GaraChiusa
				nomeExtra = "_Chiusa"
			Case Else
				Exit Sub
		End Select

		Try
			' The snapshot is named from the base name plus .bak plus the suffix, for example
			' Gara.bak_Partenza. It is overwritten each time that state is reached, and copy
			' errors are ignored.
			Dim fileDestSen As String = Path.Combine(MyEngine.Instance.CartellaBackup, Path.GetFileNameWithoutExtension(MyEngine.Instance.PercorsoFile) & ".bak")

			Dim fileSource As String = String.Format("{0}{1}", fileDestSen, nomeExtra)

			File.Copy(MyEngine.Instance.PercorsoFile, fileSource, True)
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Visualizza un messaggio chiedendo di salvare il file in caso di modifiche non salvate
	''' </summary>
	Private Function CheckSave() As Boolean
		' Starts at No (7), so no prompt means go ahead. The prompt appears only when there are
		' changes, a race is open and the instance is not a slave. Yes saves, and only Cancel
		' makes the function return False.
		Dim result As Short = 7
		If MyEngine.Instance.ProgettoModificato AndAlso (Gara IsNot Nothing AndAlso Gara.StatoGara <> TypeStatoGara.FileNonAperto) AndAlso Not Slave Then result = MsgBox(LM.T("Il File {0} è stato modificato. Salvare le modifiche?", MyEngine.Instance.NomeFile), MsgBoxStyle.OkCancel Or MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.Question, LM.T("Salvare?"))

		If result = MsgBoxResult.Yes Then SalvaFile()
		Return result <> MsgBoxResult.Cancel
	End Function

	''' <summary>
	''' Apre un backup di un file
	''' </summary>
	Public Sub ApriFileBackup(file As String)
		' BackupAperto is set after opening, so the next save goes to Save As instead of
		' overwriting the backup.
		If CheckSave() Then
			ApriFileWaitForm(file)
			MyEngine.Instance.BackupAperto = True
		End If
	End Sub

	''' <summary>
	''' Apre un file esistente
	''' </summary>
	''' <param name="StrPercorso">Percorso e nome del file da aprire</param>
	Private Sub Apri(ByRef StrPercorso As String, Optional garaHeader As DatiGaraHeader = Nothing)
		' The current file's lock is released first, before the new file is checked, even if
		' opening stops later.
		RemoveLock(MyEngine.Instance.PercorsoFile)
		' A lock file left by another instance brings up a warning form, and any answer other than
		' OK aborts the open.
		If IsLockFile(StrPercorso) Then
			Dim f2 As New frmMessaggioLock
			If f2.ShowDialog <> DialogResult.OK Then Exit Sub
		End If

		' An .og3 file is copied beside itself with the .og4 extension, overwriting any existing
		' copy, and the copy is opened. StrPercorso is ByRef, so the caller also sees the new
		' path.
		If Path.GetExtension(StrPercorso) = ".og3" Then
			Dim ris = MessageBox.Show(LM.T("Il file verrà salvato nel nuovo formato come '{0}.og4', continuare?", Path.GetFileNameWithoutExtension(StrPercorso)), LM.T("Apri"), MessageBoxButtons.YesNo, MessageBoxIcon.Question)
			If ris = Windows.Forms.DialogResult.No Then Return
			Dim fileOg4 As String = Path.ChangeExtension(StrPercorso, ".og4")
			Try
				File.Copy(StrPercorso, fileOg4, True)
				StrPercorso = fileOg4
			Catch ex As Exception
				MsgBoxEx.ShowException(ex)
				Return
			End Try
		End If

		MyEngine.Instance.ApriProgetto(StrPercorso)
		' The print components load their settings from the project just opened.
		Prints.IOC.Instance.LoadFromProject(MyEngine.Instance.Progetto)

		' In slave mode a multi-race project must be narrowed to one race: either the given header
		' or one picked through ApriSingolaGara. Declining closes the project.
		If MyEngine.Instance.Progetto IsNot Nothing AndAlso MyEngine.Instance.Progetto.GaraMain IsNot Nothing AndAlso Slave Then
			If garaHeader IsNot Nothing Then
				MyEngine.Instance.Progetto.ApriGara(garaHeader)
			Else
				If Not ApriSingolaGara() Then
					MyEngine.Instance.ChiudiProgetto()
					CambiaStato()
					Exit Sub
				End If
			End If
		End If

		CambiaStato()

		' These limits apply to every build except Ultimate. Multi-day projects are refused, Free
		' allows up to 100 athletes and any other build up to 400. For example, 150 athletes are
		' refused in Free but accepted otherwise, and 401 are refused in both. Each refusal closes
		' the project and refreshes the state.
		If TipoVersione <> TypeVersione.Ultimate Then
			If MyEngine.Instance.Progetto.IsMultidays Then
				MessageBox.Show(LM.T("Il file è una gara multidays per poterlo aprire occorre la versione Ultimate."), LM.T("Apri"), MessageBoxButtons.OK, MessageBoxIcon.Warning)

				MyEngine.Instance.ChiudiProgetto()
				CambiaStato()
				Exit Sub
			End If
			If MyEngine.Instance.Progetto.Gara IsNot Nothing Then
				If TipoVersione = TypeVersione.Free AndAlso MyEngine.Instance.Progetto.Gara.Atleti.Count > 100 Then
					MessageBox.Show(LM.T("Il limite di atleti per la versione Free è di 100. Per rimuovere il limite occorre passare alla versione Professional."), "Apri", MessageBoxButtons.OK, MessageBoxIcon.Warning)
					MyEngine.Instance.ChiudiProgetto()
					CambiaStato()
					Exit Sub
				ElseIf MyEngine.Instance.Progetto.Gara.Atleti.Count > 400 Then
					MessageBox.Show(LM.T("Il limite di atleti per la versione Professional è di 400. Per rimuovere il limite occorre passare alla versione Ultimate."), "Apri", MessageBoxButtons.OK, MessageBoxIcon.Warning)
					MyEngine.Instance.ChiudiProgetto()
					CambiaStato()
					Exit Sub
				End If
			End If
		End If

		' The lock is written only after every check has passed, so a rejected file is left
		' unlocked.
		LockFile(StrPercorso)

		' The title shows the full path or just the file name, depending on the option.
		Text = LM.T("Obterex - Gestione Gare - {0}", IIf(MyEngine.Instance.Opzioni.MostraPercorsoCompleto, StrPercorso, Path.GetFileName(StrPercorso)))
		tbToolBar.Items(2).Enabled = False
		sbStatusBar.Items(4).Text = ""

		If Slave Then
			Text = Text & " " & String.Format("{0}", LM.T("(Modalità Slave)"))
		End If
		' When the built-in web server is enabled, it is given the newly opened race.
		If MyEngine.Instance.Opzioni.EnableWebServer Then Net.ORHttpServer.UpdateGara(Gara)
	End Sub

	''' <summary>
	''' Writes the current process id into a hidden .lock file next to the race file. Slave
	''' instances never lock, and any I/O error is ignored.
	''' </summary>
	Private Sub LockFile(strPercorso As String)
		If Slave Then Exit Sub

		Dim fileLock As String = GetLockFile(strPercorso)
		Try
			Using sw As New StreamWriter(fileLock, False)
				Dim cP = Process.GetCurrentProcess
				sw.Write(cP.Id)
			End Using

			Dim f2 As New FileInfo(fileLock)
			f2.Attributes = FileAttributes.Hidden
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Deletes the lock for a path. Slave mode, an empty path or a missing lock file make this a
	''' no-op, and delete errors are ignored.
	''' </summary>
	Private Sub RemoveLock(strPercorso As String)
		If Slave Then Exit Sub
		If String.IsNullOrEmpty(strPercorso) Then Exit Sub
		Dim filelock As String = GetLockFile(strPercorso)
		If Not File.Exists(filelock) Then Exit Sub

		Try
			File.Delete(filelock)
		Catch ex As Exception

		End Try
	End Sub

	''' <summary>
	''' Slave instances always report no lock, so they can open a file held by another instance
	''' without the warning.
	''' </summary>
	Private Function IsLockFile(strPercorso As String) As Boolean
		If Slave Then Return False
		Dim filelock As String = GetLockFile(strPercorso)

		Return File.Exists(filelock)
	End Function

	''' <summary>
	''' Appends .lock to the full path, so gara.og4 becomes gara.og4.lock.
	''' </summary>
	Private Function GetLockFile(strPercorso As String) As String
		Return String.Format("{0}.lock", strPercorso)
	End Function

#End Region

	''' <summary>
	''' Ignores the new state value and refreshes the whole UI through CambiaStato.
	''' </summary>
	Private Sub CambioStatoHandler(type As TypeStatoGara)
		CambiaStato()
	End Sub
End Class
