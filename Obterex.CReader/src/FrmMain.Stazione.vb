' Manages the reader station part of the main form: opening and closing the serial link for
' whichever card system FileGara.Sistema selects, opening and saving the race file with its lock,
' rotating backups and RTF log, and turning each card read into a DatiSITempi record. Every reader
' path (LeggiCard, LeggiCardSFR, LeggiCardLJEx, LeggiCardOTS) calls CheckLicense, fills a record
' from GetDatiSITempi, stamps TempoLettura, saves it through AggiungiNodoXML and passes it to
' AnalizzaCard. Stato, AbilitaMenu and CambiaStato are updated together after each connection
' change so the menus and the on-screen prompt follow the reader state. FileGara must be loaded
' before connecting or resetting, since both read its Port and Sistema.
#If CONFIG <> "CPU" Then
Imports Obterex.LearnJoy
#End If
Imports Obterex.Engine
Imports Obterex.Engine.Dati
Imports SFR_U5_Reader
Imports Obterex.Ts
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.IO
Imports Evnovo.Utils
Imports Evnovo.Geo
Imports Evnovo.Imaging
Imports System.Windows.Forms
Imports Evnovo.Windows
Imports Evnovo.Vb
Imports Obterex.Engine.Enums
Imports System.Globalization
Imports Obterex.Net

Partial Friend Class FrmMain
	Inherits System.Windows.Forms.Form
	
	'---------------------------------------------------------------------------------------------------------------------
	'               Gestione La lettura
	'---------------------------------------------------------------------------------------------------------------------
	
	
	Public Sub ConnettiLJ()
		Try
			' A False from Open or any exception returns before Stato changes, so only a reader
			' that opened and started reading reaches Connesso.
			If Not LJReader.Open(FileGara.Port, 9600) Then
				AddLog(LM.T("Errore Connessione LearnJoy"), Color.Red.ToArgb(), True, False)
				Return
			End If
			LJReader.resetStation()
			LJReader.startReadingCards()
		Catch ex As Exception
			MsgBoxEx.ShowException(ex)
			Return
		End Try
		AddLog(LM.T("Connessione LearnJoy aperta"), Color.Blue.ToArgb(), True, False)
		Stato = ReaderStato.Connesso
		AbilitaMenu()
		CambiaStato(StatoMessaggio.Inserire, "")
	End Sub
	
	Public Sub ConnettiOTS()
		Try
			' Unlike ConnettiLJ, the result of Open is not checked; only an exception stops the
			' connect, and StartRead sits outside the Try, so its exception goes to the caller.
			OTSReader.Open(FileGara.Port, 9600)
		Catch ex As Exception
			MsgBoxEx.ShowException(ex)
			Return
		End Try
		OTSReader.StartRead()
		AddLog(LM.T("Connessione ObterexTS aperta"), Color.Blue.ToArgb(), True, False)
		Stato = ReaderStato.Connesso
		AbilitaMenu()
		CambiaStato(StatoMessaggio.Inserire, "")
	End Sub
	
	Public Sub ChiudiConnessione()
		Try
			' Errors while closing are shown but do not stop the state from returning to
			' FileAperto.
			Select Case FileGara.Sistema
				Case TypeSistemaReader.SportIdent
					ChiudiSI()
				Case TypeSistemaReader.SFR
					ChiudiSFR()
				Case TypeSistemaReader.LearnJoy
					ChiudiLJ()
				Case TypeSistemaReader.ObterexTS
					ChiudiOTS()
			End Select
		Catch ex As Exception
			MsgBoxEx.ShowException(ex)
		End Try
		Stato = ReaderStato.FileAperto
		AbilitaMenu()
		CambiaStato(StatoMessaggio.Nessuno, LM.T("Connessione Chiusa"))
		' The ErrorServer handler is detached before the reference is cleared, so the stopped
		' object no longer calls ErrorSirap.
		If Sirap IsNot Nothing Then
			Sirap.Stop()
			RemoveHandler Sirap.ErrorServer, AddressOf ErrorSirap
			Sirap = Nothing
		End If
	End Sub
	
	Public Sub ChiudiSFR()
		Dim res As Integer = SFRReader.Close
	End Sub
	
	Public Sub ChiudiSI()
		SiComm.PortOpen = False
	End Sub
	
	Public Sub ChiudiLJ()
		LJReader.stopReadingCards()
		LJReader.Close()
	End Sub
	
	Public Sub ChiudiOTS()
		OTSReader.StopRead()
		OTSReader.Close()
	End Sub
	
	Private Sub ApriFileXML(ByRef StrPercorsoFile As String)
		Try
			' The current lock is released first; if the user cancels the lock warning, the lock
			' is taken again on CurrentFile, so the file already open stays locked.
			RemoveLock(CurrentFile)
			If IsLockFile(StrPercorsoFile) Then
				Dim fml As New frmMessaggioLock
				If fml.ShowDialog() <> Windows.Forms.DialogResult.OK Then
					If Not String.IsNullOrEmpty(CurrentFile) Then LockFile(CurrentFile)
					Return
				End If
			End If
			
			' Any open project is closed before the new file is loaded into it.
			If MyEngine.Instance.ProgettoAperto Then MyEngine.Instance.ChiudiProgetto()
			ApriFileXMLHelper(StrPercorsoFile)
			LockFile(StrPercorsoFile)
			If Impostazioni.AutoLog Then ApriLog(StrPercorsoFile)
			ServerFile = Nothing
			UltimoFileAperto = Nothing
		Catch ex As Exception
			' Any failure while opening leaves Stato at FileNonAperto, even if the helper had
			' already set FileAperto.
			Stato = ReaderStato.FileNonAperto
			AbilitaMenu()
			MsgBox(LM.T("Errore apertura file: ") & ex.Message, MsgBoxStyle.Critical, LM.T("Errore"))
		End Try
		
	End Sub
	
	Private Sub ApriFileXMLHelper(ByRef StrPercorsoFile As String)
		' A fresh FileReader replaces FileGara before loading, so no data from the previous race
		' carries over.
		FileGara = New FileReader()
		FileGara.ApriFile(StrPercorsoFile)
		Stato = ReaderStato.FileAperto
		AbilitaMenu()
		Log.Text = ""
		CambiaStato(StatoMessaggio.Nessuno, "")
		CurrentFile = StrPercorsoFile
		' Port lists are reloaded because they depend on the newly loaded FileGara.
		CaricaPorte()
		CaricaDatiPortaTB()
		Me.Text = LM.T("Obterex Reader") & " - " & ParseFileName(StrPercorsoFile)
	End Sub
	
	Private Sub ApriLog(strPercorsoFile As String)
		Try
			' The log lives beside the race file with an .rtf extension, e.g. "gara.xml" gives
			' "gara.rtf"; errors are ignored, so a missing or unreadable log never blocks opening.
			strPercorsoFile = Path.ChangeExtension(strPercorsoFile, "rtf")
			If File.Exists(strPercorsoFile) Then Log.LoadFile(strPercorsoFile)
		Catch ex As Exception
		End Try
	End Sub
	
	Private Sub SalvaLog(strPercorsoFile As String)
		Try
			strPercorsoFile = Path.ChangeExtension(strPercorsoFile, "rtf")
			Log.SaveFile(strPercorsoFile, RichTextBoxStreamType.RichText)
		Catch ex As Exception
		End Try
	End Sub
	
	Private Sub AggiungiNodoXML(ByRef StrPercorsoFile As String, tempi As DatiSITempi)
		' On a first failure it optionally writes a timestamped local copy, waits 500 ms and saves
		' once more; a second failure leaves this method and goes to the caller.
		Try
			SalvaFileXML(StrPercorsoFile)
		Catch ex As Exception
			If Impostazioni.AbilitaBackup Then
				Try
					'Failsafe nel caso la copia del file principale fallisca diverse volte, garantisco la lettura delle card.
					SalvaBackupInLocale(StrPercorsoFile)
				Catch
				End Try
			End If
			Threading.Thread.Sleep(500)
			SalvaFileXML(StrPercorsoFile)
		End Try
		' Reached only after one of the two saves succeeded, so the modified flag and Save menu
		' are cleared only for data actually written.
		blnFileModificato = False
		MnuFileSalva.Enabled = False
		
		If Impostazioni.AbilitaBackup Then
			Try
				Dim dt As Date = Date.Now
				' The time part 09:05:07 becomes "090507", and the name ends with "_" plus the
				' card number and ".ord" inside the "All" subfolder.
				Dim NomeFile As String = Path.Combine(CartellaBackup, "All", $"{dt.Year:D4}{dt.Month:D2}{dt.Day:D2}_{dt.Hour:D2}{dt.Minute:D2}{dt.Second:D2}_{tempi.Callero}.ord")
				
				' A separate FileReader holding only this reading, so each .ord file contains one
				' DatiSITempi.
				Dim fr As New Engine.Dati.FileReader()
				fr.Dati.Add(tempi)
				fr.SalvaFile(NomeFile)
			Catch ex As Exception
				' Errors here are only logged and do not affect the main save that already
				' succeeded.
				AddLog(ex.ToString(), Color.DarkOrange, True, False)
			End Try
		End If
	End Sub
	
	Private Sub SalvaFileXML(ByRef StrPercorsoFile As String)
		FileGara.SalvaFile(StrPercorsoFile)
		' The backups copy the file just written, so they must follow SalvaFile to reflect the
		' latest save.
		SalvaBackup(StrPercorsoFile)
		SalvaBackupUtente(StrPercorsoFile)
	End Sub
	
	Private Sub SalvaBackup(percorso As String)
		If Not File.Exists(percorso) Then Return
		If Not Impostazioni.AbilitaBackup Then Return
		' E.g. "gara.xml" gives CartellaBackup\gara.bak, and the copies are named gara.bak1,
		' gara.bak2 and so on.
		Dim BackupFile As String = Path.Combine(CartellaBackup, Path.GetFileNameWithoutExtension(percorso) & ".bak")
		
		Dim levels As Integer = Impostazioni.LivelliBackup
		' Rotation runs from oldest to newest: with LivelliBackup 3, bak3 is deleted, bak2 moves
		' to bak3, bak1 moves to bak2, then the new copy becomes bak1; with 1 or less the loop
		' does not run and bak1 is simply overwritten.
		For i As Integer = levels To 2 Step -1
			Dim p1 As String = $"{BackupFile}{i}"
			Dim p2 As String = $"{BackupFile}{i - 1}"
			If File.Exists(p1) Then File.Delete(p1)
			If File.Exists(p2) Then File.Move(p2, p1)
		Next i
		File.Copy(percorso, BackupFile & "1", True)
	End Sub
	
	Private Sub SalvaBackupInLocale(nomefile As String)
		'Crea copia del file SOLO nella cartella Locale.
		Dim dt As Date = Date.Now
		' E.g. "gara.xml" saved at 14:03:09 gives gara140309.last in CartellaBackup.
		Dim BackupFile As String = Path.Combine(CartellaBackup, $"{Path.GetFileNameWithoutExtension(nomefile)}{dt.Hour:D2}{dt.Minute:D2}{dt.Second:D2}.last")
		
		' Writes from the in-memory FileGara rather than copying the main file, since saving the
		' main file has just failed.
		FileGara.SalvaFile(BackupFile)
	End Sub
	
	Private Sub SalvaBackupUtente(percorso As String)
		' The two user copies are tried separately, so a failure on Backup1 does not prevent
		' Backup2; errors are shown only when AvvisaErroreBackup is set.
		If Not File.Exists(percorso) Then Return
		Try
			If Not String.IsNullOrEmpty(FileGara.Backup1) Then File.Copy(percorso, FileGara.Backup1, True)
		Catch ex As Exception
			If FileGara.AvvisaErroreBackup Then
				MsgBoxEx.ShowException(ex.Message, LM.T("Errore copia file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
			End If
		End Try
		Try
			If Not String.IsNullOrEmpty(FileGara.Backup2) Then File.Copy(percorso, FileGara.Backup2, True)
		Catch ex As Exception
			If FileGara.AvvisaErroreBackup Then
				MsgBoxEx.ShowException(ex.Message, LM.T("Errore copia file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
			End If
		End Try
	End Sub
	
	Private Sub CaricaChiave()
		Try
			Dim dd As New Evnovo.Vb.BCUtils
			Dim ok As Boolean
			Dim versione As TypeVersione
			' DD fills versione and ok by reference from the activation file.
			dd.DD(MyEngine.Instance.FileAttivazione, versione, 0, False, Costanti.StrNomeChiave, "", ok)
			
			'Applica limitazioni di Tipo
			MyEngine.Instance.MaxAtleti = 20
			If versione = TypeVersione.Free Or ok = True Then
			End If
			
			' The web server menu stays visible only for the Ultimate edition.
			If versione <> TypeVersione.Ultimate Then mnuWebServer.Visible = False
			
			' Modules load only for Ultimate or Professional; every other version gets the
			' activation prompt that follows.
			If versione = TypeVersione.Ultimate OrElse versione = TypeVersione.Professional Then
				ModuliUtil.Instance.CaricaModuli(Costanti.StrNomeChiave)
			End If
			If versione <> TypeVersione.Ultimate AndAlso versione <> TypeVersione.Professional Then
				MsgBox(LM.T("Per utilizzare il programma occorre inserire la chiave di attivazione."), vbOKOnly, LM.T("DEMO"))
			End If
			SetLimit(versione)
			
			' Each flag is True only when the Extra option list contains the fixed code given
			' here.
			ModuloInsider = MyEngine.Instance.Opzioni.Extra.Contains(CType(229992, Integer))
			ModuloExtreme = MyEngine.Instance.Opzioni.Extra.Contains(CType(281979, Integer))
			
		Catch ex As Exception
			' Limits fall back to Free before the exception leaves, so a failed key check never
			' keeps an earlier licence level.
			SetLimit(TypeVersione.Free)
			Throw ex
		End Try
	End Sub
	
	Public Sub MnuStazioneReset_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles MnuStazioneReset.Click
		Reset()
	End Sub
	
	Public Sub Reset()
		' Each branch closes only its own reader; the state then returns to FileAperto and
		' Connetti opens it again, so a reset is close then reconnect.
		Select Case FileGara.Sistema
			Case TypeSistemaReader.SportIdent
				ResetSI()
			Case TypeSistemaReader.SFR
				ResetSFR()
			Case TypeSistemaReader.LearnJoy
				ResetLJ()
			Case TypeSistemaReader.ObterexTS
				ResetOTS()
		End Select
		Stato = ReaderStato.FileAperto
		AbilitaMenu()
		CambiaStato(StatoMessaggio.Nessuno, "")
		Connetti()
	End Sub
	
	Public Sub ResetSFR()
		Dim res As Integer = SFRReader.Close()
	End Sub
	
	Public Sub ResetSI()
		' The port is closed only when it is open.
		If SiComm.PortOpen Then SiComm.PortOpen = False
	End Sub
	
	Public Sub ResetLJ()
		LJReader.stopReadingCards()
		LJReader.Close()
	End Sub
	
	Public Sub ResetOTS()
		' Unlike ResetLJ, reading is not stopped before closing.
		OTSReader.Close()
	End Sub
	
	Public Sub MnuStazioneSpegni_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles MnuStazioneSpegni.Click, tbSpegniStazione.Click
		' The power-off command always goes to SiComm, whatever FileGara.Sistema is.
		SiComm.SetSiS_OFF()
	End Sub
	
	Public Sub MnuVisualizzaImposta_Click(eventSender As System.Object, eventArgs As System.EventArgs) Handles ImpostazioniToolStripMenuItem.Click
		'PERSONALIZZA
		Dim FrmPers As New FrmPersonalizza()
		FrmPers.ShowDialog()
		' The web server is reinitialised after the dialog closes, whatever its result, so changed
		' settings take effect.
		InizializzaWebServer()
	End Sub
	
	
	
	
	Private Function ApriFileImpostazioniXML(ByRef StrPercorsoFile As String) As Boolean
		Try
			' Any error gives False instead of a message; the caller decides what to do.
			Impostazioni.ApriFile(StrPercorsoFile)
			Return True
		Catch ex As Exception
			Return False
		End Try
	End Function
	
	Public Sub SalvaImpostazioniFileXML(ByRef StrPercorsoFile As String)
		Try
			Impostazioni.SalvaFile(StrPercorsoFile)
		Catch ex As Exception
			MsgBox(LM.T("Errore salvataggio file impostazioni."), MsgBoxStyle.Critical, "Obterex Reader")
		End Try
	End Sub
	
	Private Function BooleanToString(ByRef value As Boolean) As String
		If value Then
			Return "True"
		Else
			Return "False"
		End If
	End Function
	
	Private Function StringToBoolean(value As String) As Boolean
		' Null or empty gives False; the comparison ignores case, so "TRUE" gives True and every
		' other text gives False.
		If String.IsNullOrEmpty(value) Then Return False
		If value.ToLower = "true" Then
			Return True
		Else
			Return False
		End If
	End Function
	
	Private Function RxMsg(ByRef msg As String) As Boolean
		' Dispatches on the character code at position 2 (Mid is 1-based); some cases also read
		' positions 3 and 4, and most codes take no action.
		Select Case Asc(Mid(msg, 2, 1))
			Case 70
				'chiedi file
				If Mid(msg, 3, 1) = "I" Then
					
				End If
				If Mid(msg, 3, 1) = "O" Then
					CambiaStato(StatoMessaggio.Inserire, "")
				End If
			Case 49
				'invio file
				CambiaStato(StatoMessaggio.Lettura, "")
				Exit Select
			Case 97
				' Aggiungi richiesta cancellata dalla centrale
				CambiaStato(StatoMessaggio.Lettura, "")
				Select Case Asc(Mid(msg, 4, 1))
					Case 0
						'ok
					Case 6
						'Memoria piena fermati
					Case 7
						'Richiesta di file già fatta
				End Select
			Case 102
			Case 112
			Case 115
			Case 131
			Case 177
			Case 225
			Case 229
			Case 230
			Case 231
			Case 232
			Case 239
			Case 254
		End Select
	End Function
	
	Private Function CheckLicense() As Boolean
		' Blocks a reading only once indexDati is greater than MaxLetture on a non-Pro build; a
		' count equal to the limit still passes.
		If indexDati > Costanti.MaxLetture And Not Costanti.isVersionPro Then
			MsgBox(LM.T("Raggiunto limite massimo letture per la versione Test."), MsgBoxStyle.Information)
            Return False
        Else
            Return True
        End If
    End Function

    Private Sub LeggiCardSFR()
        If Not CheckLicense() Then Return
        ' ConvertTo(-1) yields -1 when the number cannot be converted, and a negative card returns
        ' before any state change.
        Dim card As Integer = SFRReader.GetNumber.ConvertTo(-1)
        If card < 0 Then Return
        CambiaStato(StatoMessaggio.Lettura, "")
        Dim tempi As DatiSITempi = GetDatiSITempi(card)
        ' Start and finish count as missing until the data string supplies them.
        tempi.MancaFinish = True
        tempi.MancaStart = True
        tempi.Type = TypeSistema.SFR
        tempi.Callero = card
        tempi.NumeroPunzonature = 0

        Dim list As String = SFRReader.GetDataString 'Es: Number=XXS&Start=XX&Finish=XX&1=XXX&2=XXX
        ' E.g. "Number=5&Start=10:00:00&31=10:05:00" sets the start time and stores control 31 as
        ' the first punch, while Number is ignored; pieces without exactly one "=" are skipped.
        Dim items As String() = list.Split(CType("&", Char))
        For Each item In items
            Dim detail = item.Split(CType("=", Char))
            If detail Is Nothing Then Continue For
            If detail.Length <> 2 Then Continue For
            If detail(0) = "Finish" Then
                tempi.MancaFinish = False
                tempi.TempoArrivoSportIdent = Utils.Instance.StringToTs(detail(1))
            ElseIf detail(0) = "Start" Then
                tempi.MancaStart = False
                tempi.TempoPartenzaSportident = Utils.Instance.StringToTs(detail(1))
            ElseIf detail(0) = "Number" Then
            Else
                Dim punto As Integer = detail(0).ConvertTo(-1)
                ' Only positive numeric keys count as controls; other keys convert to -1 and are
                ' dropped.
                If punto > 0 Then
                    tempi.CodicePunto(tempi.NumeroPunzonature) = punto
                    tempi.TempoSplit(tempi.NumeroPunzonature) = Utils.Instance.StringToTs(detail(1))
                    tempi.NumeroPunzonature += 1
                End If
            End If
        Next
        tempi.TempoLettura = Now
        ' The reading is saved to Impostazioni.UltimoFile before AnalizzaCard runs.
        AggiungiNodoXML(Impostazioni.UltimoFile, tempi)
        AnalizzaCard(tempi)
        CambiaStato(StatoMessaggio.Inserire, "")
		
	End Sub
	
	Private Delegate Sub DLeggiCardLJ(e As LearnJoy.CardReadedArgs)
	Private Sub LeggiCardLJ(sender As Object, e As LearnJoy.CardReadedArgs)
		' The event may arrive on another thread; Invoke runs LeggiCardLJEx synchronously on the
		' UI thread, because it updates controls.
		If Me.InvokeRequired Then
			Dim d As New DLeggiCardLJ(AddressOf LeggiCardLJEx)
			Me.Invoke(d, New Object() {e})
		Else
			LeggiCardLJEx(e)
		End If
	End Sub
	
	Private Sub LeggiCardLJEx(e As LearnJoy.CardReadedArgs)
		If Not CheckLicense() Then Return
		Dim card As Integer = e.Card.Number
		If card < 0 Then Return
		CambiaStato(StatoMessaggio.Lettura, "")
		Dim tempi As DatiSITempi = GetDatiSITempi(card)
		tempi.MancaFinish = True
		tempi.MancaStart = True
		tempi.Type = TypeSistema.LearnJoy
		tempi.Callero = card
		tempi.NumeroPunzonature = 0
		
		' Every control that is neither Start nor Finish becomes a punch, appended in card order;
		' a later Start or Finish overwrites an earlier one.
		For Each p As LearnJoy.Control In e.Card.Controls
			If p.Type = ControlType.Finish Then
				tempi.MancaFinish = False
				tempi.TempoArrivoSportIdent = p.Time
			ElseIf p.Type = ControlType.Start Then
				tempi.MancaStart = False
				tempi.TempoPartenzaSportident = p.Time
			Else
				tempi.CodicePunto(tempi.NumeroPunzonature) = p.Number
				tempi.TempoSplit(tempi.NumeroPunzonature) = p.Time
				tempi.NumeroPunzonature += 1
			End If
		Next
		tempi.TempoLettura = Now
		AggiungiNodoXML(Impostazioni.UltimoFile, tempi)
		AnalizzaCard(tempi)
		CambiaStato(StatoMessaggio.Inserire, "")
	End Sub
	
	Private Sub LeggiCardOTS(tag As TagData)
		If Not CheckLicense() Then Return
		Dim card As Integer = tag.TagId
		If card < 0 Then Return
		CambiaStato(StatoMessaggio.Lettura, "")
		Dim tempi As DatiSITempi = GetDatiSITempi(card)
		tempi.MancaFinish = True
		tempi.MancaStart = True
		tempi.Type = TypeSistema.ObterexTS
		tempi.Callero = card
		tempi.NumeroPunzonature = 0
		For Each p As PointData In tag.Points
			tempi.CodicePunto(tempi.NumeroPunzonature) = p.Number
			tempi.TempoSplit(tempi.NumeroPunzonature) = p.GetTime
			tempi.NumeroPunzonature += 1
		Next
		
		' Finish1 and Start1 are the defaults, with missing set from their Valid flags.
		tempi.TempoArrivoSportIdent = tag.Finish1.GetTime
		tempi.MancaFinish = Not tag.Finish1.Valid
		tempi.TempoPartenzaSportident = tag.Start1.GetTime
		tempi.MancaStart = Not tag.Start1.Valid
		' The Gara options can override them; because the checks run in this order, the third
		' station wins when both second and third are enabled, and without Gara only the first is
		' used.
		If Gara IsNot Nothing Then
			If Gara.UsaFinish2 Then
				tempi.TempoArrivoSportIdent = tag.Finish2.GetTime
				tempi.MancaFinish = Not tag.Finish2.Valid
			End If
			If Gara.UsaStart2 Then
				tempi.TempoPartenzaSportident = tag.Start2.GetTime
				tempi.MancaStart = Not tag.Start2.Valid
			End If
			If Gara.UsaFinish3 Then
				tempi.TempoArrivoSportIdent = tag.Finish3.GetTime
				tempi.MancaFinish = Not tag.Finish3.Valid
			End If
			If Gara.UsaStart3 Then
				tempi.TempoPartenzaSportident = tag.Start3.GetTime
				tempi.MancaStart = Not tag.Start3.Valid
			End If
		End If
		' The check time is taken with no validity flag.
		tempi.TempoCheck = tag.Check.GetTime
		
		tempi.TempoLettura = Now
		AggiungiNodoXML(Impostazioni.UltimoFile, tempi)
		AnalizzaCard(tempi)
		CambiaStato(StatoMessaggio.Inserire, "")
	End Sub
	
	Private Sub LeggiCard()
		Try
			Dim Count As Short
			If Not CheckLicense() Then Return
			
			' Polls up to 26 times, 200 ms apart (about 5.2 s), pumping messages, until SiC_No
			' looks like a number.
			For Count = 0 To 25
				If TestNumeroLong(SiComm.SiC_No) Then
					'finish
					Exit For
				End If
				Windows.Forms.Application.DoEvents()
				Wait(200)
			Next Count
			
			'macchinea a stati
			'0 Reader spento          dato non valido (intero) --> Wait
			'1 Centrale pronto lettura card
			'2 Dati card da centrale Ready --> dato Valido
			blnReadyToRead = False
			' Still not numeric: it logs, waits about 0.5 s, then Reset closes and reconnects the
			' station.
			If TestNumeroLong(SiComm.SiC_No) = False Then
				AddLog(LM.T("Errore lettura card (A): ") & SiComm.SiC_No, System.Drawing.Color.Red.ToArgb(), True, False)
				
				For Count = 0 To 4
					Windows.Forms.Application.DoEvents()
					Wait(100)
				Next Count
				Reset()
				Return
			End If
		Catch ex As Exception
			AddLog(LM.T("Errore lettura card (B): ") & SiComm.SiC_No, System.Drawing.Color.Red.ToArgb, True, False)
			Exit Sub
		End Try
		
		Dim Card As Integer = SiComm.SiC_No
		' LastCard is updated before the record is built, so it changes even if saving later
		' fails.
		LastCard = Card
		
		Dim TempiSportIdent As DatiSITempi = Nothing
		Try
			TempiSportIdent = GetDatiSITempi(Card)
			TempiSportIdent.Type = TypeSistema.SportIdent
			TempiSportIdent.Callero = Card
			TempiSportIdent.NumeroPunzonature = SiComm.SiC_PunchingCounter
			TempiSportIdent.TempoArrivoSportIdent = SportIdent.GetTimeOcxString(SiComm.SiC_FinishTime)
			' Finish and start count as missing only when SiComm returns Nothing for their times.
			TempiSportIdent.MancaFinish = (SiComm.SiC_FinishTime Is Nothing)
			TempiSportIdent.TempoPartenzaSportident = SportIdent.GetTimeOcxString(SiComm.SiC_StartTime)
			TempiSportIdent.MancaStart = (SiComm.SiC_StartTime Is Nothing)
			TempiSportIdent.TempoCheck = SportIdent.GetTimeOcxString(SiComm.SiC_CheckTime)
			Dim Count2 As Short
			' SiComm punch arrays start at index 1 and DatiSITempi at 0, e.g. the third punch
			' (Count2 = 2) reads index 3; a non-numeric code is stored as 0 but its time is still
			' kept.
			For Count2 = 0 To CInt(SiComm.SiC_PunchingCounter) - 1
				If TestNumero(SiComm.SiC_PunchingCodeNumbers(Count2 + 1)) = True Then
					TempiSportIdent.CodicePunto(Count2) = CShort(SiComm.SiC_PunchingCodeNumbers(Count2 + 1))
				Else
					TempiSportIdent.CodicePunto(Count2) = 0
				End If
				
				TempiSportIdent.TempoSplit(Count2) = SportIdent.GetTimeOcxString(SiComm.SiC_PunchingTimes(Count2 + 1))
			Next Count2
			TempiSportIdent.BatteryDate = SiComm.SiC_BattDate
			Dim dbl As Double
			If Not String.IsNullOrEmpty(SiComm.SiC_Volt) Then
				' The comma is replaced and parsing uses the invariant culture, so "3,05" and
				' "3.05" both give 3.05; text that cannot be parsed leaves BatteryVolt unchanged.
				If Double.TryParse(SiComm.SiC_Volt.Replace(",", "."), NumberStyles.Number, CultureInfo.InvariantCulture, dbl) Then
					TempiSportIdent.BatteryVolt = dbl
				End If
			End If
			TempiSportIdent.TempoLettura = Now
			AggiungiNodoXML(Impostazioni.UltimoFile, TempiSportIdent)
			' The remove prompt and the beep come only after a successful save.
			CambiaStato(StatoMessaggio.Rimuovere, "")
			SiComm.BeepIfCardReady()
			
		Catch ex As Exception
			AddLog(LM.T("Errore salvataggio dati Card: ") & Str(Card), System.Drawing.Color.Red.ToArgb(), True, False)
			AddLog(ex.Message, System.Drawing.Color.Red.ToArgb, True, False)
		End Try
		' Runs after the save attempt whether or not saving succeeded, once the reading exists.
		If TempiSportIdent IsNot Nothing Then AnalizzaCard(TempiSportIdent)
	End Sub
	
End Class
