' Provides a dialog for designing MTBO bib-number layouts and launching their printing. The user
' sets the font, size, colour and visibility of four text elements, plus a background image, a
' barcode and a club code. Each change redraws a sample bib onto a bitmap shown in PicAnteprima.
' Layouts are saved to and reloaded from a line-per-value text template whose field order must
' match in SalvaFile and ApriFile. Printing copies the same settings into a StampaPettorale and
' hands it to FrmMain.StampaNumeroMTBO with the chosen selection mode. The Load handler must run
' first, because it fills the Carattere slots and the background path that every preview reads.
Option Explicit On

Imports System.IO
Imports Microsoft.VisualBasic.Compatibility
Imports Evnovo.Utils
Imports Evnovo.Windows
Imports Obterex.Engine.Dati

Friend Class FrmNumeroMTBO
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' Font settings for one text element: the family name, the bold flag (Stile) and the size in
	''' points.
	''' </summary>
	Private Structure TipoCarattere
        Dim Tipo As String
        Dim Stile As Boolean
        Dim Grandezza As Short
    End Structure
	
	''' <summary>
	''' Four slots, 0 to 3, used the same way throughout the form: 0 is the number, 1 the start
	''' time, 2 the name and 3 the header.
	''' </summary>
	Private Carattere(3) As TipoCarattere
	''' <summary>
	''' StrNomeFile is the background image path; the preview draws it, SalvaFile stores it and
	''' printing passes it on. StrSalva keeps the path of the last opened template.
	''' </summary>
	Dim StrNomeFile As String
	Dim StrSalva As String
	''' <summary>
	''' Stays Nothing until a club is confirmed in CmdSocieta_Click; CmdStampa_Click refuses the
	''' club print mode while it is Nothing.
	''' </summary>
	Private Societa As DatiSocieta = Nothing
	
	
	Private ReadOnly Property Gara() As Engine.Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property
	
	Private Sub CmdAnteprima_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnteprima.Click
		Anteprima()
    End Sub

    Private Sub CmdApriModello_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdApriModello.Click
        Dim MyDialogBox As New OpenFileDialog
        MyDialogBox.FileName = ""
		MyDialogBox.Filter = LM.T("Modello Numero MTBO Obterex (*.Mtbo)|*.Mtbo")
        MyDialogBox.ShowReadOnly = False
        ' Errors raised by the dialog jump to ExitFromCommand and end the handler silently;
        ' ApriFile reports its own errors.
        On Error GoTo ExitFromCommand
        If MyDialogBox.ShowDialog() = DialogResult.OK Then
            MyDialogBox.FileName = MyDialogBox.FileName
			StrSalva = MyDialogBox.FileName
			ApriFile(StrSalva)
        End If
ExitFromCommand:
    End Sub
	
	Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
		Me.Close()
	End Sub
	
	
    Private Sub Anteprima()
        Try
            ' The old image is kept and disposed only after the new one is assigned, so the
            ' PictureBox never holds a disposed image. If CreaAnteprima throws, the assignment is
            ' skipped and the old preview stays visible.
            Dim precedente As Image = PicAnteprima.Image
            PicAnteprima.Image = CreaAnteprima()
            If precedente IsNot Nothing Then precedente.Dispose()
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione anteprima."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
        End Try
    End Sub

    Private Function CreaAnteprima() As Bitmap
        ' Fixed canvas size; all centring and margin arithmetic in CreaAnteprimaHelper is relative
        ' to this width and height.
        Dim img As New Bitmap(793, 562)
        Dim g As Graphics = Graphics.FromImage(img)
        ' Any drawing error reaches Anteprima, which shows it; the Finally still releases the
        ' Graphics.
        Try
            CreaAnteprimaHelper(g, img)
        Catch ex As Exception
            Throw ex
        Finally
            Try
                g.Dispose()
            Catch ex As Exception
            End Try
        End Try
        Return img
    End Function

    ''' <summary>
    ''' Paints layers in order: background, the four text elements, barcode, then club code, so
    ''' later layers cover earlier ones. Fixed sample values such as "202" stand in for real
    ''' competitor data.
    ''' </summary>
    Private Sub CreaAnteprimaHelper(ByVal g As Graphics, ByVal img As Bitmap)
        'Carico lo sfodo
        If ChkSfondo.Checked And System.IO.File.Exists(StrNomeFile) Then
            ' The image is stretched to the whole canvas and disposed at once, so the file is not
            ' kept open. When the option is off or the file is missing, a white fill is used
            ' instead.
            Using sfondo As Image = Image.FromFile(StrNomeFile)
                g.DrawImage(sfondo, 0, 0, img.Width, img.Height)
            End Using
        Else
            g.FillRectangle(Brushes.White, 0, 0, img.Width, img.Height)
        End If

        'Stampo numero 
        If ChkNumero.Checked Then
            ' Vertical offsets from the centre: number 0, name +100, header -120, time +140.
            ' Positive values move text down, so the header sits above the number.
            StampaLabel(g, img, Carattere(0).Tipo, Carattere(0).Grandezza, Carattere(0).Stile, "202", 0, 0, cmdColorNumero.BackColor)
        End If
        'Stampo il nome
        If ChkNome.Checked Then
            StampaLabel(g, img, Carattere(2).Tipo, Carattere(2).Grandezza, Carattere(2).Stile, LM.T("NOME COGNOME"), 0, 100, cmdColorNome.BackColor)
        End If
        'Stampo l'intestazione
        If ChkIntestazione.Checked Then
            StampaLabel(g, img, Carattere(3).Tipo, Carattere(3).Grandezza, Carattere(3).Stile, TxtIntestazione.Text, 0, -120, cmdColorIntestazione.BackColor)
        End If
        'Stampo il tempo di partenza
        If ChkTempo.Checked Then
            StampaLabel(g, img, Carattere(1).Tipo, Carattere(1).Grandezza, Carattere(1).Stile, LM.T("Partenza: 0:00:00"), 0, 140, cmdColorTempo.BackColor)
        End If

        'Stampa Barcode
        If chkBarcode.Checked Then
            ' The barcode font is chosen by family name, with its size taken from UDBarcode. The
            ' asterisks wrap the sample code "202". For example, a width of 300 on the 793-wide
            ' canvas gives x = CInt(493 / 2) = 246 (246.5 rounds to even), and y places it 5
            ' pixels above the bottom edge.
            Dim BarCodeFont As New Font("3 of 9 Barcode", CType(UDBarcode.Value, Single))
            Dim str As String = "*202*"
            Dim BarCodeSize As SizeF = g.MeasureString(str, BarCodeFont)
            Dim x As Integer = CInt((img.Width - BarCodeSize.Width) / 2)
            Dim y As Integer = CInt(img.Height - BarCodeSize.Height - 5)
            Using pennelloBarcode As New SolidBrush(Color.Black)
                g.DrawString(str, BarCodeFont, pennelloBarcode, x, y)
            End Using
            BarCodeFont.Dispose()
        End If

        'Stampa Società
        If chkSocieta.Checked Then
            Dim Text As String
            ' Sample club code, prefixed with a nation code when that option is on. It is drawn in
            ' fixed Arial 14, right-aligned 5 pixels from the bottom-right corner.
            If chkNazioneSocieta.Checked Then
                Text = "ITA-0000"
            Else
                Text = "0000"
            End If
            Dim SocietaFont As New Font("Arial", 14)
            Dim SocietaSize As SizeF = g.MeasureString(Text, SocietaFont)
            Dim SX As Integer = CInt(img.Width - SocietaSize.Width - 5)
            Dim SY As Integer = CInt(img.Height - SocietaSize.Height - 5)
            g.DrawString(Text, SocietaFont, New SolidBrush(cmdColorSocieta.BackColor), SX, SY)
        End If
    End Sub

    ''' <summary>
    ''' Centres the text on the image, then shifts it by the offsets. Bold arrives as text; callers
    ''' pass Stile, which converts to "True" or "False" and back through CType. Example: text 200
    ''' wide on a 793-wide image gives x = CInt(296.5) = 296.
    ''' </summary>
    Private Sub StampaLabel(ByVal g As Graphics, ByVal img As Image, ByVal nomefont As String, ByVal sizefont As Integer, ByVal bold As String, ByVal text As String, ByVal xoffset As Integer, ByVal yoffset As Integer, ByVal color As Color)
        Dim fontBase As New Font(nomefont, CType(sizefont, Single))
        Dim font As Font = Vb6.FontChangeBold(fontBase, CType(bold, Boolean))
        ' FontChangeBold may return a new font or the same one; the base is disposed only when it
        ' differs, so the font still used for drawing stays alive.
        If font IsNot fontBase Then fontBase.Dispose()

        Dim textsize As SizeF = g.MeasureString(text, font)
        Dim x As Integer = CInt((img.Width - textsize.Width) / 2 + xoffset)
        Dim y As Integer = CInt((img.Height - textsize.Height) / 2 + yoffset)
        Using pennello As New SolidBrush(color)
            g.DrawString(text, font, pennello, x, y)
        End Using
        font.Dispose()
    End Sub

    Private Sub CmdFont_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdFont.Click
        ' CmdFont is a button array. The clicked button's index selects both the Carattere slot to
        ' edit and the dialog's size limits: 10 to 160 for the number, lower maxima for the
        ' others.
        Dim Index As Short = CmdFont.GetIndex(CType(eventSender, Button))
        Dim Dialogfont As New FontDialog
        Dialogfont.MinSize = 10
        Select Case Index
            Case 0
                Dialogfont.MaxSize = 160
            Case 1
                Dialogfont.MaxSize = 30
            Case 2
                Dialogfont.MaxSize = 40
            Case 3
                Dialogfont.MaxSize = 30
        End Select
        Try
            ' Seeds the dialog with the slot's current font. If building it fails, the error is
            ' shown and the dialog is not opened.
            Dialogfont.Font = Vb6.FontChangeName(Dialogfont.Font, Carattere(Index).Tipo)
            Dialogfont.Font = Vb6.FontChangeSize(Dialogfont.Font, CType(Carattere(Index).Grandezza, Single))
            Dialogfont.Font = Vb6.FontChangeBold(Dialogfont.Font, Carattere(Index).Stile)
        Catch ex As Exception
            MsgBoxEx.ShowException(ex.Message, LM.T("Errore font."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            Exit Sub
        End Try

        If Dialogfont.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Only Carattere is updated here; the size spin boxes are synced from Carattere only
            ' in ApriFile. CType to Short rounds fractional point sizes.
            Carattere(Index).Tipo = Dialogfont.Font.Name
            Carattere(Index).Grandezza = CType(Dialogfont.Font.Size(), Short)
            Carattere(Index).Stile = Dialogfont.Font.Bold

            Anteprima()
        End If
    End Sub

    Private Sub CmdSalva_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSalva.Click
        Dim MyDialog As New SaveFileDialog
        MyDialog.FileName = ""
		MyDialog.Filter = LM.T("Modello Numero MTBO Obterex (*.Mtbo)|*.Mtbo")
        MyDialog.OverwritePrompt = True
        If MyDialog.ShowDialog() = DialogResult.OK Then
            SalvaFile(MyDialog.FileName)
        End If
    End Sub

    Private Sub CmdSfondo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSfondo.Click
        Dim MyDialog As New OpenFileDialog
		MyDialog.Filter = LM.T("File Immagine (*.jpg,*.bmp,*.png,*.gif)|*.jpg;*.bmp;*.png;*.gif")
        MyDialog.ShowReadOnly = False
        On Error GoTo ExitFromCommand
        ' Cancelling leaves the current background and preview unchanged.
        If Not (MyDialog.ShowDialog() = DialogResult.OK) Then Exit Sub
        StrNomeFile = MyDialog.FileName
        Anteprima()
ExitFromCommand:

    End Sub

    ''' <summary>
    ''' Writes one value per line in this order: signature, format "102", label type, StrVersione,
    ''' background path, four size/bold/name triples, seven checkbox states, five ARGB colours, the
    ''' barcode flag and size, then "***". ApriFile reads the same order, so both must change
    ''' together. Any error shows message 12 and closes the file.
    ''' </summary>
    Private Sub SalvaFile(ByRef StrPercorsoFile As String)
        Dim I As Short
        Dim FileN As Short
        'Apro il file che devre essere salvato
        On Error GoTo ExitFromCommand
        FileN = CType(FreeFile(), Short)
        FileOpen(FileN, StrPercorsoFile, OpenMode.Output)
        'Linea di testo che definisce il tipo di file
        PrintLine(FileN, "OBTEREX MTBO Utility")
        'Versione del file
        PrintLine(FileN, "102")
        'Tipo di Etichetta
        PrintLine(FileN, "RENRIDEX OBTEREX 3")
        ' ApriFile reads this line and the label-type line but discards both.
        PrintLine(FileN, StrVersione)
        'Carattere e grandezza
        'Descrizione del Nome
        PrintLine(FileN, Trim(StrNomeFile))
        'Carattere e grandezza
        For I = 0 To 3
            ' Each slot is written as size, bold, name; ApriFile expects exactly this order inside
            ' the loop.
            PrintLine(FileN, Carattere(I).Grandezza)
            PrintLine(FileN, Carattere(I).Stile)
            PrintLine(FileN, Trim(Carattere(I).Tipo))
        Next I
        'Opzioni
        PrintLine(FileN, ChkNumero.CheckState)
        PrintLine(FileN, ChkTempo.CheckState)
        PrintLine(FileN, ChkNome.CheckState)
        PrintLine(FileN, ChkIntestazione.CheckState)
        PrintLine(FileN, ChkSfondo.CheckState)
        PrintLine(FileN, chkSocieta.CheckState)
        PrintLine(FileN, chkNazioneSocieta.CheckState)
        ' ToArgb keeps the alpha byte as a signed integer; opaque black, for example, is written
        ' as -16777216. ApriFile restores it with Color.FromArgb.
        PrintLine(FileN, cmdColorNumero.BackColor.ToArgb)
        PrintLine(FileN, cmdColorTempo.BackColor.ToArgb)
        PrintLine(FileN, cmdColorNome.BackColor.ToArgb)
        PrintLine(FileN, cmdColorIntestazione.BackColor.ToArgb)
        PrintLine(FileN, cmdColorSocieta.BackColor.ToArgb)
        PrintLine(FileN, chkBarcode.CheckState)
        PrintLine(FileN, UDBarcode.Value)
        'Marca di fine file
        PrintLine(FileN, "***")
        'Chiudo il file di salvataggio
        FileClose(FileN)
        Exit Sub

ExitFromCommand:
        MsgBox(LM.T("Errore salvataggio modello."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 12))
        FileClose(FileN)
    End Sub

    ''' <summary>
    ''' Accepts only files whose first line is the signature and whose format is 100, 101 or 102.
    ''' Format 100 has no nation flag or colours, so those reset to off and black. Format 101 adds
    ''' them, and 102 also adds the barcode settings. Other formats or signatures are reported and
    ''' the form is left as it was.
    ''' </summary>
    Private Sub ApriFile(ByRef StrPercorsoFile As String)
        Dim I As Object
        Dim StrFonts As String = ""
        Dim firmaFile As String = ""
        Dim str As String = ""
        Dim FileN As Short
        Dim Vecchia As Boolean = False
        Dim Tipo102 As Boolean = False
        'Apro il file che devre essere salvato
        FileN = CType(FreeFile(), Short)
        'Avvio le routine di gestione errori
        On Error GoTo ExitFromCommand
        FileOpen(FileN, StrPercorsoFile, OpenMode.Input)
        Input(FileN, firmaFile)
        If Trim(firmaFile) = "OBTEREX MTBO Utility" Then
            Input(FileN, str)
            If str = "100" Then
                Vecchia = True
            End If
            If str = "102" Then
                Tipo102 = True
            End If
            If str = "100" Or str = "101" Or str = "102" Then
                'Versione
                Input(FileN, str)
                'Tipo di carta
                Input(FileN, str)
                'Carattere e grandezza
                'Descrizione del Nome
                Input(FileN, StrFonts)
                'Carattere e grandezza
                For I = 0 To 3
                    Input(FileN, Carattere(CInt(I)).Grandezza)
                    Input(FileN, str)
                    ' Stile is stored as text, such as "True", and converted back here.
                    Carattere(CInt(I)).Stile = CType(str, [Boolean])
                    Input(FileN, Carattere(CInt(I)).Tipo)
                Next I
                'Opzioni
                Input(FileN, str)
                ChkNumero.CheckState = CType(CShort(str), CheckState)
                Input(FileN, str)
                ChkTempo.CheckState = CType(CShort(str), CheckState)
                Input(FileN, str)
                ChkNome.CheckState = CType(CShort(str), CheckState)
                Input(FileN, str)
                ChkIntestazione.CheckState = CType(CShort(str), CheckState)
                Input(FileN, str)
                ChkSfondo.CheckState = CType(CShort(str), CheckState)
                Input(FileN, str)
                chkSocieta.CheckState = CType(CShort(str), CheckState)
                If Vecchia Then
                    chkNazioneSocieta.Checked = False
                    cmdColorNumero.BackColor = Color.Black
                    cmdColorTempo.BackColor = Color.Black
                    cmdColorNome.BackColor = Color.Black
                    cmdColorIntestazione.BackColor = Color.Black
                    cmdColorSocieta.BackColor = Color.Black
                Else
                    Input(FileN, str)
                    chkNazioneSocieta.CheckState = CType(CShort(str), CheckState)
                    Input(FileN, str)
                    cmdColorNumero.BackColor = Color.FromArgb(CType(str, Integer))
                    Input(FileN, str)
                    cmdColorTempo.BackColor = Color.FromArgb(CType(str, Integer))
                    Input(FileN, str)
                    cmdColorNome.BackColor = Color.FromArgb(CType(str, Integer))
                    Input(FileN, str)
                    cmdColorIntestazione.BackColor = Color.FromArgb(CType(str, Integer))
                    Input(FileN, str)
                    cmdColorSocieta.BackColor = Color.FromArgb(CType(str, Integer))
                    ' For a 101 file, chkBarcode and UDBarcode keep whatever values they had
                    ' before loading.
                    If Tipo102 Then
                        Input(FileN, str)
                        chkBarcode.CheckState = CType(CShort(str), CheckState)
                        Input(FileN, str)
                        UDBarcode.Value = New Decimal(CInt(str))
                    End If
                End If

            Else
                MsgBox(LM.T("File creato con una versione diversa da questa. Contattare il fornitore per avere l'aggiornamento."), MsgBoxStyle.Information, LM.T("Versione da aggiornare"))
                FileClose(FileN)
                Exit Sub
            End If
        Else
            MsgBox(LM.T("File non riconosciuto."), MsgBoxStyle.Critical, "Errore")
            FileClose(FileN)
            Exit Sub
        End If
        FileClose(FileN)
        ' Syncs the spin boxes with the loaded sizes; their ValueChanged handlers write the same
        ' values back into Carattere.
        UDNumero.Value = Carattere(0).Grandezza
        UDTempo.Value = Carattere(1).Grandezza
        UDNome.Value = Carattere(2).Grandezza
        UDIntestazione.Value = Carattere(3).Grandezza
        ' The saved background is checked before the preview; if it cannot be loaded, the bundled
        ' default is used.
        TestSfondo(StrFonts)
        Anteprima()
        Exit Sub
ExitFromCommand:
        MsgBox(LM.T("Errore di apertura modello."), MsgBoxStyle.Critical, LM.T("Errore N°{0}", 13))
        FileClose(FileN)
    End Sub
	
	Private Sub TestSfondo(ByRef StrSfondo As String)
		Try
			' Loading and at once disposing the image confirms the file is readable without
			' keeping it locked.
			Dim sf As Image = Image.FromFile(StrSfondo)
			sf.Dispose()
			StrNomeFile = StrSfondo
		Catch ex As Exception
			MsgBox(LM.T("Il file sfondo impostato in questo modello non è stato trovato.") & vbCr & LM.T("Selezionare modifica per impostare uno sfondo diverso."), MsgBoxStyle.Critical, LM.T("Errore"))
			StrNomeFile = CreaFileSfondo()
		End Try
	End Sub
	
    ''' <summary>
    ''' Extracts the embedded default background into the configuration folder only if it is not
    ''' already there. The path is returned even if extraction fails; the preview then falls back to
    ''' a white fill because the file does not exist.
    ''' </summary>
    Private Function CreaFileSfondo() As String
        Dim NomeFile As String = Path.Combine(MyEngine.Instance.CartellaCfg, "sfondo.jpg")
        If Not System.IO.File.Exists(NomeFile) Then
            Try
                Evnovo.Utils.Instance.SaveResourceFile(Me.GetType().Assembly, "Obterex.sf01.jpg", NomeFile)
            Catch ex As Exception
				MsgBoxEx.ShowException(ex.Message, LM.T("Errore creazione file."), ex, MessageBoxButtons.OK, ExtendedMessageBoxIcon.Error)
            End Try
        End If
        Return NomeFile
    End Function

    Private Sub CmdSocieta_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSocieta.Click
        Dim Finestra As New Obterex.FrmSocietaEx
        ' TxtSocieta and Societa change only when the user confirms with OK.
        If Finestra.ShowDialog() = DialogResult.OK Then
            TxtSocieta.Text = Finestra.Societa.ToString
            Societa = Finestra.Societa
        End If
    End Sub

    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click

        ' Each earlier check is gated on CorrectFormData, so only the first failure shows a
        ' message. The category check is not gated and can add a second message.
        Dim CorrectFormData As Boolean = True

        'Torollo che siano selezionate una delle tre opzioni disponibili
		If Not OptTutte.Checked And Not OptSocieta.Checked And Not OptPettorale.Checked And Not optCategoria.Checked Then
			MsgBox(LM.T("Selezionare un opzione di stampa."), MsgBoxStyle.Information, "Obterex")
			CorrectFormData = False
		End If

        'Se si è scelta una societa controllo di averne scelta una
        If Me.OptSocieta.Checked And Me.Societa Is Nothing And CorrectFormData Then
            MsgBox(LM.T("Selezionare una società."), MsgBoxStyle.Information, "Obterex")
            CorrectFormData = False
        End If

        'Se si è scelta una stampa per pettorali controllo che i pettorali siano stati inseriti
        If Me.OptPettorale.Checked Then
			' Both bib limits must pass MdlFunzioni.TestNumero, and the minimum must not exceed
			' the maximum; for example, 10 to 5 is rejected.
			If Not MdlFunzioni.TestNumero(TxtPettoraleMin.Text) And CorrectFormData Then
				MsgBox(LM.T("Inserire codice pettorale."), MsgBoxStyle.Information, "Obterex")
				CorrectFormData = False
			End If

			If Not MdlFunzioni.TestNumero(TxtPettoraleMax.Text) And CorrectFormData Then
				MsgBox(LM.T("Inserire codice pettorale."), MsgBoxStyle.Information, "Obterex")
				CorrectFormData = False
			End If

			' AndAlso skips the Int conversions when an earlier check failed, so invalid text is
			' never converted here.
			If CorrectFormData AndAlso Int(Me.TxtPettoraleMin.Text) > Int(Me.TxtPettoraleMax.Text) Then
				MsgBox(LM.T("Controllare i dati pettorale."), MsgBoxStyle.Information, "Obterex")
				CorrectFormData = False
			End If
		End If

		If optCategoria.Checked Then
			If cmbCategoria.SelectedIndex < 0 Then
				MsgBox(LM.T("Selezionare categoria."), MsgBoxStyle.Information, "Obterex")
				CorrectFormData = False
			End If
		End If

        'Estrapolo i dati grafici
        Dim dati As New StampaPettorale
		dati.IntDimCarNumero = Carattere(0).Grandezza
		dati.StrCarNumero = Carattere(0).Tipo
		dati.BlnBoldNumero = Carattere(0).Stile
		dati.IntDimCarTempo = Carattere(1).Grandezza
		dati.StrCarTempo = Carattere(1).Tipo
		dati.BlnBoldTempo = Carattere(1).Stile
		dati.IntDimCarNome = Carattere(2).Grandezza
		dati.StrCarNome = Carattere(2).Tipo
		dati.BlnBoldNome = Carattere(2).Stile
		dati.IntDimCarIntestazione = Carattere(3).Grandezza
		dati.StrCarIntestazione = Carattere(3).Tipo
		dati.BlnBoldIntestazione = Carattere(3).Stile
		dati.stampaNumero = ChkNumero.Checked
		dati.stampaNome = ChkNome.Checked
		dati.stampaIntestazione = ChkIntestazione.Checked
		dati.stampaTempo = ChkTempo.Checked
		dati.stampaCodiceSocieta = chkSocieta.Checked
		dati.stampaSfondo = ChkSfondo.Checked
		dati.stampaNazioneSocieta = chkNazioneSocieta.Checked
		' ColorTranslator.ToOle yields the OLE colour integer without alpha, unlike the ARGB
		' values written to template files.
		dati.ColoreNome = ColorTranslator.ToOle(cmdColorNome.BackColor)
		dati.ColoreTempo = ColorTranslator.ToOle(cmdColorTempo.BackColor)
		dati.ColoreNumero = ColorTranslator.ToOle(cmdColorNumero.BackColor)
		dati.ColoreIntestazione = ColorTranslator.ToOle(cmdColorIntestazione.BackColor)
		dati.ColoreCodiceSocieta = ColorTranslator.ToOle(cmdColorSocieta.BackColor)
		dati.StrSfondo = StrNomeFile
		dati.Intestazione = TxtIntestazione.Text
		' The barcode is always black, matching the preview.
		dati.ColoreBarcode = ColorTranslator.ToOle(Color.Black)
		dati.IntDimCarBarcode = CType(UDBarcode.Value, Integer)
		dati.stampaBarCode = chkBarcode.Checked

        'Lancio la stampa
        If CorrectFormData Then
			' Each mode passes only its own filter: Societa for clubs, the min and max bibs for a
			' range, or the selected DatiCategoria for a category. The other filter arguments are
			' Nothing or 0.
			If OptTutte.Checked Then FrmMain.StampaNumeroMTBO(TipoModalitaEtichetta.Tutte, dati, chkA5.Checked, Nothing, Nothing, 0, optOrdinePettorale.Checked, Nothing)
			If OptSocieta.Checked Then FrmMain.StampaNumeroMTBO(TipoModalitaEtichetta.Societa, dati, chkA5.Checked, Societa, Nothing, 0, optOrdinePettorale.Checked, Nothing)
            If OptPettorale.Checked Then FrmMain.StampaNumeroMTBO(TipoModalitaEtichetta.Pettorali, dati, chkA5.Checked, Nothing, Int(TxtPettoraleMin.Text), CShort(Int(TxtPettoraleMax.Text)), optOrdinePettorale.Checked, Nothing)
			If optCategoria.Checked Then FrmMain.StampaNumeroMTBO(TipoModalitaEtichetta.Categoria, dati, chkA5.Checked, Nothing, Nothing, 0, optOrdinePettorale.Checked, CType(cmbCategoria.SelectedItem, DatiCategoria))
		End If

	End Sub
	
	''' <summary>
	''' Sets the defaults: Arial bold at 160/20/32/20 for number/time/name/header, time hidden, the
	''' race description as header, and the bundled background. It then lists the race categories
	''' and draws the first preview.
	''' </summary>
	Private Sub FrmNumeroMTBO_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LM.Translate(Me, ToolTip1)
		TxtIntestazione.Text = MyEngine.Instance.Gara.DescrizioneGara
		Carattere(0).Grandezza = 160
		Carattere(0).Tipo = "Arial"
		Carattere(0).Stile = True
		Carattere(1).Grandezza = 20
		Carattere(1).Tipo = "Arial"
		Carattere(1).Stile = True
		Carattere(2).Grandezza = 32
		Carattere(2).Tipo = "Arial"
		Carattere(2).Stile = True
		Carattere(3).Grandezza = 20
		Carattere(3).Tipo = "Arial"
		Carattere(3).Stile = True
		ChkIntestazione.CheckState = CheckState.Checked
		ChkNumero.CheckState = CheckState.Checked
		ChkSfondo.CheckState = CheckState.Checked
		ChkNome.CheckState = CheckState.Checked
		ChkTempo.CheckState = CheckState.Unchecked
		StrNomeFile = CreaFileSfondo()
		cmbCategoria.Items.Clear()
		For Each cat As DatiCategoria In Gara.Categorie.Values
			cmbCategoria.Items.Add(cat)
		Next
		Anteprima()
	End Sub
	
	
	''' <summary>
	''' Only the stored size changes here; the preview is redrawn when the spin box loses focus
	''' (UDNumero_Leave).
	''' </summary>
	Private Sub UDNumero_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDNumero.ValueChanged
		Carattere(0).Grandezza = CType(UDNumero.Value, Short)
	End Sub
	
	Private Sub UDTempo_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDTempo.ValueChanged
		Carattere(1).Grandezza = CType(UDTempo.Value, Short)
	End Sub
	
	Private Sub UDNome_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDNome.ValueChanged
		Carattere(2).Grandezza = CType(UDNome.Value, Short)
	End Sub
	
	Private Sub UDIntestazione_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDIntestazione.ValueChanged
		Carattere(3).Grandezza = CType(UDIntestazione.Value, Short)
	End Sub
	
	
	''' <summary>
	''' Shared handler for the five colour buttons. Each button's BackColor is the stored colour
	''' that preview, save and print read. The preview is redrawn even when the dialog is cancelled.
	''' </summary>
	Private Sub cmdColor_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdColorTempo.Click, cmdColorSocieta.Click, cmdColorNumero.Click, cmdColorNome.Click, cmdColorIntestazione.Click
		Dim btn As Windows.Forms.Button = TryCast(sender, Windows.Forms.Button)
		If btn Is Nothing Then Exit Sub
		Dim dlg As New ColorDialog
		If dlg.ShowDialog() = DialogResult.OK Then
			btn.BackColor = dlg.Color
		End If
		Anteprima()
	End Sub
	
	Private Sub chkSocieta_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkSocieta.CheckedChanged
		' The nation prefix only matters when the club code is printed, so it is enabled only
		' together with it.
		chkNazioneSocieta.Enabled = Me.chkSocieta.Checked
		Anteprima()
	End Sub
	
	Private Sub ChkNumero_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChkNumero.CheckedChanged, ChkTempo.CheckedChanged, ChkNome.CheckedChanged, ChkIntestazione.CheckedChanged, ChkSfondo.CheckedChanged, chkNazioneSocieta.CheckedChanged
        Anteprima()
    End Sub

	Private Sub UDNumero_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles UDNumero.Leave, UDTempo.Leave, UDIntestazione.Leave, UDNome.Leave
        Anteprima()
    End Sub
	
	Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
		' Opens topic 1024 of the help file FileGuida.
		Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, CStr(1024))
	End Sub
End Class
