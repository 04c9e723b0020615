' Lets the user choose ANT import settings, saves them into the current race's ANT settings, then
' asks for one or more .txt result files and passes each to the ANT importer. Errors from all
' files are collected and shown together in a log window. Load fills the combo boxes from the
' stored settings, and the version combo's change handler then enables or forces the other options
' for that version. A separate reset button clears results for every athlete in the race.
Imports System.ComponentModel
Imports Obterex.Engine
Imports Obterex.Winforms
Imports Evnovo.Windows

Public Class FrmImportaANTManuale

	Public File As String

	''' <summary>
	''' Reads the race from the engine singleton on every access, so settings and resets go to
	''' whatever race is current.
	''' </summary>
	Private ReadOnly Property Gara As Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property

	Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

		' The combo index is cast straight to the enum, so the item order added in Load must match
		' the enum's order.
		Gara.ANT.ImportVersion = CType(cmbVersion.SelectedIndex, Obterex.Engine.Enums.ANTVersion)
		Gara.ANT.ImportTimeCP = chkImportaTempi.Checked

		' An index of -1 (nothing selected) falls to Else and becomes Auto.
		Select Case cmbTipoFile.SelectedIndex
			Case 0
				Gara.ANT.ImportMode = Obterex.Engine.Enums.ANTImportMode.Auto
			Case 1
				Gara.ANT.ImportMode = Obterex.Engine.Enums.ANTImportMode.CP
			Case 2
				Gara.ANT.ImportMode = Obterex.Engine.Enums.ANTImportMode.TC
			Case Else
				Gara.ANT.ImportMode = Obterex.Engine.Enums.ANTImportMode.Auto
		End Select

		' Runs before the file dialog, so it runs even when the user then cancels.
		frmMain.ModificaFile()


		Dim ofd As New OpenFileDialog
		ofd.Multiselect = True
		ofd.Filter = "Results ANT file (*.txt)|*.txt"
		If (ofd.ShowDialog <> System.Windows.Forms.DialogResult.OK) Then
			Exit Sub
		End If

		Try
			Dim nErrori As Integer = 0
			Dim ListaErrori As New List(Of Dati.DatiErrore)
			' For 4.10 the file-type mode is not used: every file goes to LoadFile410 with the
			' double-punch and time-check flags taken from the checkboxes.
			If (cmbVersion.SelectedIndex = 2) Then			'v10
				For Each nomeFile As String In ofd.FileNames
					Impex.ImportANT.Instance.LoadFile410(nomeFile, ListaErrori, nErrori, chkImportaTempi.Checked, chkDoppiaRisposta.Checked, chkControllaTempo.Checked, -1)
				Next
			Else
				For Each nomeFile As String In ofd.FileNames
					Dim TypeFile As Obterex.Engine.Enums.ANTImportMode = Gara.ANT.ImportMode
					' Auto is resolved per file, and if GetFileType still answers Auto the file is
					' reported as unrecognised.
					If (TypeFile = Obterex.Engine.Enums.ANTImportMode.Auto) Then
						TypeFile = Impex.ImportANT.Instance.GetFileType(nomeFile)
					End If
					Select Case TypeFile
						Case Obterex.Engine.Enums.ANTImportMode.Auto
							ListaErrori.Add(New Dati.DatiErrore(Engine.Enums.TypeErrore.Errore, LM.T("Tipo file '{0}' non riconosciuto", IO.Path.GetFileName(nomeFile))))
						' PS, SS and FS files only add an error entry and are never loaded.
						Case Obterex.Engine.Enums.ANTImportMode.PS, Obterex.Engine.Enums.ANTImportMode.SS, Obterex.Engine.Enums.ANTImportMode.FS
							ListaErrori.Add(New Dati.DatiErrore(Engine.Enums.TypeErrore.Errore, LM.T("Importazione {0} file '{1}' non supportata", TypeFile.ToString(), IO.Path.GetFileName(nomeFile))))
						Case Else
							Impex.ImportANT.Instance.LoadFile(nomeFile, ListaErrori, nErrori, TypeFile, Gara.ANT.ImportVersion, Gara.ANT.ImportTimeCP, -1)
					End Select
				Next
			End If

			' Shown once after all files, even when the list is empty.
			Dim frm As New FrmLog(ListaErrori)
			frm.ShowDialog()


		Catch ex As Exception
			' An exception stops the remaining files and skips the log window, but the form still
			' closes below.
			MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
		End Try

		Me.Close()

	End Sub

	Private Sub FrmImportaANTManuale_Load(sender As Object, e As EventArgs) Handles Me.Load
		LM.Translate(Me)

		cmbVersion.Items.Add("4.8")
		cmbVersion.Items.Add("4.9")
		cmbVersion.Items.Add("4.10")


		cmbTipoFile.Items.Add(LM.T("Automatico (In base al nome ANT)"))
		cmbTipoFile.Items.Add(LM.T("CP (Pre-O file)"))
		cmbTipoFile.Items.Add(LM.T("TC (Temp-O file)"))


		Select Case Gara.ANT.ImportMode
			Case Obterex.Engine.Enums.ANTImportMode.Auto
				cmbTipoFile.SelectedIndex = 0
			Case Obterex.Engine.Enums.ANTImportMode.CP
				cmbTipoFile.SelectedIndex = 1
			Case Obterex.Engine.Enums.ANTImportMode.TC
				cmbTipoFile.SelectedIndex = 2
			Case Else
				cmbTipoFile.SelectedIndex = 0
		End Select

		' The stored version must be 0 to 2 or this assignment throws. Setting it fires
		' cmbVersion_SelectedIndexChanged, which can override the file type chosen just above.
		cmbVersion.SelectedIndex = CInt(Gara.ANT.ImportVersion)
		' Runs after the version handler, so the stored value replaces the False that 4.8 forces.
		chkImportaTempi.Checked = Gara.ANT.ImportTimeCP
		chkDoppiaRisposta.Checked = Gara.ANT.ControlloPunzDoppia
		chkControllaTempo.Checked = Gara.ANT.ControlloPunzTempo

	End Sub

	Private Sub cmbVersion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbVersion.SelectedIndexChanged
		Dim V48 As Boolean = (cmbVersion.SelectedIndex = 0)
		Dim V49 As Boolean = (cmbVersion.SelectedIndex = 1)
		' True for index 1 as well, so the times option is enabled for both 4.9 and 4.10.
		Dim V410 As Boolean = (cmbVersion.SelectedIndex >= 1)

		chkImportaTempi.Enabled = V410
		cmbTipoFile.Enabled = V49
		chkDoppiaRisposta.Enabled = False
		chkControllaTempo.Enabled = False

		If (V48) Then
			chkImportaTempi.Checked = False
			cmbTipoFile.SelectedIndex = 1
		End If

		If cmbVersion.SelectedIndex = 2 Then ' v10
			cmbTipoFile.SelectedIndex = 0
			chkDoppiaRisposta.Enabled = True
			chkControllaTempo.Enabled = True
		End If
	End Sub

	Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As HelpEventArgs) Handles Me.HelpRequested
		Help.ShowHelp(Me, Module1.FileGuida, HelpNavigator.TopicId, "1181")
	End Sub

	Private Sub FrmImportaANTManuale_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing

	End Sub


	Private Sub cmdReset_Click(sender As Object, e As EventArgs) Handles cmdReset.Click
		If (MessageBox.Show(LM.T("Resettare tutte le risposte, tempi arrivo e situazione di tutti gli atleti?"), LM.T("Reset"), MessageBoxButtons.YesNo, MessageBoxIcon.Question) <> System.Windows.Forms.DialogResult.Yes) Then
			Exit Sub
		End If
		' Runs only after a Yes answer and touches every athlete, with no undo.
		For Each atleta In Gara.Atleti.Values
			atleta.PuntiTrail.Clear()
			atleta.Situazione = Engine.Enums.TypeSituazione.CLA
			atleta.TempoArrivo = TimeSpan.Zero
			atleta.TempoTotale = TimeSpan.Zero
		Next
	End Sub
End Class
