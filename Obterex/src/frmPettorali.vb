' Assigns a Pettorale number to each athlete of the Gara held by MyEngine.Instance, through a
' wizard whose current page is kept in PaginaWizard and shown by VisualizzaPagina. The back and
' forward buttons move between pages 0 to 2. On page 2 either the category grid or an
' option-specific frame is shown. The grid is filled by CaricaGriglia, given chained start numbers
' by AssegnaAutomatico and checked for overlaps by ControlloGriglia. cmdFine validates the chosen
' option, then runs exactly one Assegna routine, and each such routine skips the numbers that
' PettoraliMancante parses from txtNonDisponibili.
Option Strict Off
Option Explicit On

Friend Class frmPettorali
	Inherits System.Windows.Forms.Form
	''' <summary>
	''' Turned into a color by ColorTranslator.FromOle in LoadViews, for ViewRosso, the look
	''' ControlloGriglia puts on start cells that overlap the next row.
	''' </summary>
	Private Const COLORE_ROSSO As Integer = &H8080FF
	''' <summary>
	''' Both views are created in LoadViews; ControlloGriglia switches each checked row's column-2
	''' cell between them.
	''' </summary>
	Private ViewBianco As SourceGrid.Cells.Views.Cell
	Private ViewRosso As SourceGrid.Cells.Views.Cell
	''' <summary>
	''' 0 on load, raised by cmdAvanti and lowered by cmdIndietro; VisualizzaPagina shows
	''' Frame(PaginaWizard) for values 0 to 2.
	''' </summary>
	Private PaginaWizard As Short
	
	''' <summary>
	''' Read through MyEngine.Instance on every access, so the form always works on whatever Gara
	''' the engine currently holds.
	''' </summary>
	Private ReadOnly Property Gara() As Engine.Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property
	
	Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAnnulla.Click
		Me.Close()
	End Sub
	
	''' <summary>
	''' Recomputes every start number from txtPartiDa, then rechecks, so the red marks match the new
	''' values.
	''' </summary>
	Private Sub cmdAuto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAuto.Click
		txtText.Visible = False
		AssegnaAutomatico()
		ControlloGriglia()
	End Sub
	
	''' <summary>
	''' On page 1 the Tempo and Societa options need no further page, so Fine replaces Avanti. Page
	''' 2 always rebuilds the grid, even when VisualizzaPagina then shows another option's frame
	''' instead of it.
	''' </summary>
	Private Sub cmdAvanti_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdAvanti.Click
		PaginaWizard = CShort(PaginaWizard + 1)
		Select Case PaginaWizard
			Case 1 ' SE SOCIETA' O PER TEMPO PER LA PRIMA VOLTA ABILITO IL CMD FINE
				cmdIndietro.Enabled = True
				If optTempo.Checked = True Or OptSocieta.Checked = True Then
					cmdFine.Enabled = True
					cmdAvanti.Enabled = False
				End If
			Case 2 ' SE SONO PER CATEGORIA LA GRIGLIA VIENE CARICATA
				CaricaGriglia()
				cmdFine.Enabled = True
				cmdAvanti.Enabled = False
		End Select
		VisualizzaPagina()
	End Sub
	
	Private Sub cmdControllo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdControllo.Click
		txtText.Visible = False
		ControlloGriglia()
	End Sub
	
	''' <summary>
	''' Only the first selected row moves; the last row cannot move down, and the selection follows
	''' the moved row.
	''' </summary>
	Private Sub CmdDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdDown.Click
		' ANDIAMO IN FONDO A PARTIRE DALLA RIGA SELEZIONATA
		Dim rows() As Integer = Grid.Selection.GetSelectionRegion.GetRowsIndex()
		If rows.Length > 0 Then
			Dim Item As Integer = rows(0)
			If Item < Grid.RowsCount - 1 Then
				Grid.Rows.Move(Item, Item + 1)
				Grid.Selection.SelectRow(Item, False)
				Grid.Selection.SelectRow(Item + 1, True)
			End If
		End If
	End Sub
	
	''' <summary>
	''' Each validation failure shows its message and returns, leaving the wizard open. Frame(3) is
	''' shown and DoEvents lets it paint before the assignment runs. primoNumero comes from
	''' txtPartiDa with 1 passed as the conversion fallback. Most routines take it as a Short, so it
	''' must fit that range. Only the first checked option in the If chain is applied before the
	''' form closes.
	''' </summary>
	Private Sub cmdFine_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdFine.Click
		
		'CONTROLLO PRIMA DI FINE
		If optCategoria.Checked Then
			If ControlloGriglia() = False Then
				MsgBox(LM.T("Controllare i numeri di partenza perchè ci sono pettorali sovrapposti"), MsgBoxStyle.Exclamation, LM.T("Pettorali"))
				Exit Sub
			End If
		End If
		If optListaBase.Checked Then
			If cmbListaBase.SelectedIndex < 0 Then
				MessageBox.Show(LM.T("Selezionare una lista base."), LM.T("Pettorali"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Exit Sub
			End If
		End If
		If optAltroFile.Checked Then
			If String.IsNullOrEmpty(txtFileGara.Text) OrElse IO.File.Exists(txtFileGara.Text) = False Then
				MessageBox.Show(LM.T("Selezionare una file gara."), LM.T("Pettorali"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Exit Sub
			End If
			If chkStessaTessera.Checked = False And chkStessoNome.Checked = False Then
				MessageBox.Show(LM.T("Selezionare almeno un opzione di confronto."), LM.T("Pettorali"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Exit Sub
			End If
		End If
		If optExcel.Checked Then
			If String.IsNullOrEmpty(txtExcel.Text) OrElse IO.File.Exists(txtExcel.Text) = False Then
				MessageBox.Show(LM.T("Selezionare una file excel."), LM.T("Pettorali"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
				Exit Sub
			End If
		End If
		
		VisualizzaPagina()
		Frame(3).Visible = True
		Application.DoEvents()
		
		Dim primoNumero As Integer
		primoNumero = Evnovo.Utils.Instance.ConvertTo(txtPartiDa.Text, 1)
		'SOCIETA'
		If OptSocieta.Checked Then
			Call AssegnaPettoraliSocieta(primoNumero, txtNonDisponibili.Text)
			'tempo partenza
		ElseIf optTempo.Checked Then
			Call AssegnaPettoraliTempo(primoNumero, txtNonDisponibili.Text)
			'PER CATEGORIA
		ElseIf optCategoria.Checked Then
			Call AssegnaCategoria()
			'LISTA BASE
		ElseIf optListaBase.Checked Then
			Call AssegnaPettoraliListaBase(primoNumero, txtNonDisponibili.Text, cmbListaBase.Text)
			' ALTRA GARA
		ElseIf optAltroFile.Checked Then
			Call AssegnaPettoraliAltraGara(CShort(primoNumero), txtNonDisponibili.Text, txtFileGara.Text)
		ElseIf optStaffetta.Checked Then
			Call AssegnaPettoraliStaffetta(primoNumero, txtNonDisponibili.Text, optXXXS.Checked)
		ElseIf optExcel.Checked Then
			Call AssegnaPettoraliExcel(txtExcel.Text)
		End If
		Me.Close()
		
	End Sub
	
	''' <summary>
	''' Rows are read from 1 to skip the header: column 0 is the category name, 2 the start number
	''' and 3 the lista base. Each category is numbered from its own start, independently of the
	''' others, so only the ControlloGriglia check in cmdFine keeps their ranges apart.
	''' </summary>
	Private Sub AssegnaCategoria()
		Dim indice As Short
		Dim strCategoria As String
		Dim primoNumero As Short
		Dim listabase As String
		
		For indice = 1 To Grid.RowsCount - 1
			strCategoria = CStr(Grid.Item(indice, 0).Value)
			primoNumero = CShort(Grid.Item(indice, 2).Value)
			listabase = CStr(Grid.Item(indice, 3).Value)
			AssegnaPettoraliCategoria(strCategoria, primoNumero, (txtNonDisponibili.Text), listabase)
		Next indice
	End Sub
	
	''' <summary>
	''' Mirrors cmdAvanti: page 0 disables back and finish, and page 1 re-enables Avanti so page 2
	''' can be reached again.
	''' </summary>
	Private Sub cmdIndietro_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdIndietro.Click
		PaginaWizard = CShort(PaginaWizard - 1)
		Select Case PaginaWizard
			Case 0
				cmdIndietro.Enabled = False
				cmdFine.Enabled = False
				cmdAvanti.Enabled = True
			Case 1
				cmdFine.Enabled = False
				cmdAvanti.Enabled = True
		End Select
		VisualizzaPagina()
	End Sub
	
	''' <summary>
	''' Row 0 is the header and row 1 is already the top data row, so only rows from 2 upward can
	''' move up.
	''' </summary>
	Private Sub CmdUp_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdUp.Click
		Dim rows() As Integer = Grid.Selection.GetSelectionRegion.GetRowsIndex()
		If rows.Length > 0 Then
			Dim Item As Integer = rows(0)
			If Item > 1 Then
				Grid.Rows.Move(Item, Item - 1)
				Grid.Selection.SelectRow(Item, False)
				Grid.Selection.SelectRow(Item - 1, True)
			End If
		End If
	End Sub
	
	''' <summary>
	''' The other frames are stacked at Frame(0)'s position and hidden, so VisualizzaPagina only
	''' toggles visibility. optTempo stays off until StatoGara reaches Griglie, optStaffetta works
	''' only for a Staffetta race, and both are off when IsMain. PettoraliND is joined with ";" (for
	''' example 5 and 13 give "5;13"), the format PettoraliMancante parses back.
	''' </summary>
	Private Sub frmPettorali_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		Call LM.Translate(Me, ToolTip1)
		InizializzaGriglia()
		PaginaWizard = 0
		Dim I As Short
		
		For I = 1 To 3
			SetDimension(Frame(I), Frame(0))
		Next I
		SetDimension(FrameAltraGara, Frame(0))
		SetDimension(FrameListaBase, Frame(0))
		SetDimension(FrameStaffetta, Frame(0))
		SetDimension(FrameExcel, Frame(0))
		
		If Gara.StatoGara < Obterex.Engine.Enums.TypeStatoGara.Griglie Then optTempo.Enabled = False
		If Gara.TipoGara <> Engine.Enums.TypeGara.Staffetta Then optStaffetta.Enabled = False
		If Gara.IsMain Then
			optTempo.Enabled = False
			optStaffetta.Enabled = False
		End If
		Dim Str As String = ""
		For Each numero As Integer In Gara.PettoraliND
			Str = String.Format("{0}{1}{2}", Str, IIf(String.IsNullOrEmpty(Str), "", ";"), numero)
		Next numero
		txtNonDisponibili.Text = Str
		
		For Each s As String In GetListeBase()
			If Not String.IsNullOrEmpty(s) Then cmbListaBase.Items.Add(s)
		Next s
		
	End Sub
	
	''' <summary>
	''' Copies only the position, not the size, and hides the frame.
	''' </summary>
	Private Sub SetDimension(ByVal frame As System.Windows.Forms.GroupBox, ByVal frameSource As System.Windows.Forms.GroupBox)
		frame.Top = frameSource.Top
		frame.Left = frameSource.Left
		frame.Visible = False
	End Sub
	
	Private Sub InizializzaGriglia()
		LoadGrid()
		LoadViews()
	End Sub
	
	''' <summary>
	''' Builds only the header row. The column order (name, athlete count, start, lista base) is
	''' relied on by CaricaGriglia, AssegnaAutomatico, ControlloGriglia and AssegnaCategoria. Header
	''' sorting is off, so row order changes only through CaricaGriglia and the Up/Down buttons.
	''' </summary>
	Private Sub LoadGrid()
		Grid.Redim(1, 4)
		Grid.FixedRows = 1
		
		Dim Header As SourceGrid.Cells.ColumnHeader
		
		Header = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
		Header.AutomaticSortEnabled = False
		Grid.Item(0, 0) = Header
		
		Header = New SourceGrid.Cells.ColumnHeader(LM.T("Atleti"))
		Header.AutomaticSortEnabled = False
		Grid.Item(0, 1) = Header
		
		Header = New SourceGrid.Cells.ColumnHeader(LM.T("Parti Da"))
		Header.AutomaticSortEnabled = False
		Grid.Item(0, 2) = Header
		
		Header = New SourceGrid.Cells.ColumnHeader(LM.T("Lista Base"))
		Header.AutomaticSortEnabled = False
		Grid.Item(0, 3) = Header
		
		Grid.Columns(0).Width = 100
		Grid.Columns(1).Width = 40
		Grid.Columns(2).Width = 40
		Grid.Columns(3).Width = 100
		Grid.ClipboardMode = SourceGrid.ClipboardMode.None
		Grid.AutoSizeCells()
	End Sub
	
	''' <summary>
	''' Option frames are hidden first. On page 2, Frame(2), which holds the grid, gives way to the
	''' frame of the checked option. Frame(3) is left alone here and is shown only by cmdFine.
	''' </summary>
	Private Sub VisualizzaPagina()
		Dim Counter As Short
		FrameAltraGara.Visible = False
		FrameListaBase.Visible = False
		FrameStaffetta.Visible = False
		FrameExcel.Visible = False
		For Counter = 0 To 2
			If Counter = PaginaWizard Then
				Frame(Counter).Visible = True
			Else
				Frame(Counter).Visible = False
			End If
		Next Counter
		If PaginaWizard = 2 Then
			Frame(2).Visible = False
			If optAltroFile.Checked Then
				FrameAltraGara.Visible = True
			ElseIf optListaBase.Checked Then
				FrameListaBase.Visible = True
			ElseIf optStaffetta.Checked Then
				FrameStaffetta.Visible = True
			ElseIf optExcel.Checked Then
				FrameExcel.Visible = True
			Else
				Frame(2).Visible = True
			End If
		End If
	End Sub
	
	''' <summary>
	''' Any text TestNumero rejects is replaced with 0.
	''' </summary>
	Private Sub txtPartiDa_TextChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles txtPartiDa.TextChanged
		If TestNumero((txtPartiDa.Text)) = False Then
			txtPartiDa.Text = 0
		End If
	End Sub
	
	''' <summary>
	''' Resets the grid to the header, then adds one row per entry of Gara.Categorie in that order.
	''' Column 1 counts every athlete whose Categoria equals the category name, scanning all
	''' athletes once per category. Column 2 starts as that count and is overwritten by
	''' AssegnaAutomatico. All rows share one combo editor built from GetListeBase.
	''' </summary>
	Private Sub CaricaGriglia()
		Dim Cmb As New SourceGrid.Cells.Editors.ComboBox(GetType(String), GetListeBase(), False)
		Dim atleti As Short
		txtText.Visible = False
		Grid.Redim(1, 4)
		For Each Categoria As Engine.Dati.DatiCategoria In Gara.Categorie.Values
			Dim indice As Integer = Grid.RowsCount
			Grid.Rows.Insert(indice)
			Grid.Item(indice, 0) = New SourceGrid.Cells.Cell(Categoria.Nome)
			'se è deciso di riassegnare anche agli assenti occorre eliminare il conteggio
			'per far scomparire gli assenti dovrebbe bastare spostarlo nel ciclo
			atleti = 0
			For Each Atleta As Engine.Dati.DatiAtleta In Gara.Atleti.Values
				If Atleta.Categoria = Categoria.Nome Then atleti = atleti + 1
			Next
			Grid.Item(indice, 1) = New SourceGrid.Cells.Cell(atleti)
			Grid.Item(indice, 2) = New SourceGrid.Cells.Cell(atleti, GetType(Integer))
			Grid.Item(indice, 3) = New SourceGrid.Cells.Cell(Categoria.ListaBase, Cmb)
		Next Categoria
		Call AssegnaAutomatico()
	End Sub
	
	''' <summary>
	''' Chains start numbers row by row. The scan runs from the start up to start+atleti+modifica
	''' inclusive, and each unavailable number found widens the bound by one. Example: start 1, 4
	''' athletes, unavailable {3}: numbers 1 to 6 are scanned, 3 gives modifica 1, so the next row
	''' starts at 1+4+1 = 6, and AssegnaPettoraliCategoria later hands out 1, 2, 4 and 5. Because
	''' the bound is inclusive, an unavailable number sitting exactly at the would-be next start
	''' also pushes that start up by one.
	''' </summary>
	Private Sub AssegnaAutomatico()
		If Grid.RowsCount <= 1 Then Exit Sub
		Dim indice, numero, atleti, primoNumero, modifica As Integer
		Dim Nd As List(Of Integer)
		
		If TestNumero(txtPartiDa.Text) Then
			primoNumero = Int(txtPartiDa.Text)
		Else
			primoNumero = 1
		End If
		Nd = (PettoraliMancante(txtNonDisponibili.Text))
		
		For indice = 1 To Grid.RowsCount - 1
			Grid.Item(indice, 2).Value = primoNumero
			atleti = CType(Grid.Item(indice, 1).Value, Integer)
			modifica = 0
			numero = primoNumero
			Do Until numero > primoNumero + atleti + modifica
				If Nd.Contains(numero) Then modifica += 1
				numero += 1
			Loop
			If primoNumero > Integer.MaxValue Then
				primoNumero = 0
			Else
				primoNumero = primoNumero + atleti + modifica
			End If
		Next indice
	End Sub
	
	''' <summary>
	''' Returns True untouched when there are fewer than two data rows. Only adjacent rows are
	''' compared, in grid order, so starts are expected to rise down the grid. For each row, end =
	''' start + count + unavailable numbers in start..start+count. Example: start 1, 4 athletes,
	''' unavailable {3} gives 6, so a next start of 5 turns the cell red and the result False. The
	''' last row is never checked.
	''' </summary>
	Private Function ControlloGriglia() As Boolean
		Dim indice, indiceAtleti As Short
		Dim primoNumeroC, primoNumero, numeroAtleti, nonDisponibili As Short, AltriAtleti As Integer
		Dim Listanon As List(Of Integer)
		ControlloGriglia = True
		If Grid.RowsCount < 3 Then Exit Function
		
		Listanon = PettoraliMancante(txtNonDisponibili.Text)
		
		For indice = 1 To Grid.RowsCount - 2
			numeroAtleti = CType(Grid.Item(indice, 1).Value, Short)
			'insieme di primo numero
			primoNumeroC = CType(Grid.Item(indice, 2).Value, Short)
			'primo numero categoria successiva
			primoNumero = CType(Grid.Item(indice + 1, 2).Value, Short)
			
			nonDisponibili = 0
			For indiceAtleti = primoNumeroC To primoNumeroC + numeroAtleti
				'se quel numero è presente in non disponibili
				If Listanon.Contains(indiceAtleti) Then nonDisponibili = nonDisponibili + 1
			Next
			'aggiungere numeri di pettorali non disponibili
			AltriAtleti = primoNumeroC + numeroAtleti + nonDisponibili
			
			If AltriAtleti > primoNumero Then
				ControlloGriglia = False
				Grid.Item(indice, 2).View = ViewRosso
			Else
				Grid.Item(indice, 2).View = ViewBianco
			End If
		Next indice
		
		Grid.Refresh()
		
	End Function
	
	''' <summary>
	''' Keeps only the ";" parts TestNumero accepts, truncated by Int; "5;x;13" gives 5 and 13.
	''' Duplicates are kept, which is harmless for the Contains checks that use this list.
	''' </summary>
	Public Function PettoraliMancante(ByVal strNonDisponibili As String) As List(Of Integer)
		Dim arStr() As String = Split(strNonDisponibili, ";")
		Dim L As New List(Of Integer)
		
		For Each Str As String In arStr
			If TestNumero(Str) Then L.Add(CInt(Int(Str)))
		Next
		
		Return L
	End Function
	
	''' <summary>
	''' One running counter spans all societies, taken in GetSocietaIscritte order. Within a
	''' society, athletes are taken in Gara.Atleti order, matching both Codice and Nazione. Example:
	''' start 10 with 11 unavailable gives 10, 12, 13. Athletes outside the listed societies keep
	''' their Pettorale.
	''' </summary>
	Public Sub AssegnaPettoraliSocieta(ByRef primoNumero As Short, ByRef strNonDisponibili As String)
		Dim indice As Integer
		Dim Mancanti As List(Of Integer)
		
		' assegno pettorali per società
		
		Mancanti = PettoraliMancante(txtNonDisponibili.Text)
		indice = primoNumero
		
		For Each Oggetto As Engine.Dati.DatiSocieta In Gara.GetSocietaIscritte
			' Assegno atleti di quella società
			For Each at As Engine.Dati.DatiAtleta In Gara.Atleti.Values
				If Oggetto.Codice = at.CodiceSocieta AndAlso Oggetto.Nazione = at.NazioneSocieta Then
					
					While Mancanti.Contains(indice)
						indice = indice + 1
					End While
					
					at.Pettorale = indice
					indice = indice + 1
				End If
			Next
		Next
		
	End Sub
	
	''' <summary>
	''' The name is trimmed before lookup, and an unknown category changes nothing. Athletes are
	''' numbered consecutively in the order GetAtletiCategoria returns for the given lista base,
	''' skipping unavailable numbers.
	''' </summary>
	Public Sub AssegnaPettoraliCategoria(ByRef strCategoria As String, ByRef primoNumero As Short, ByRef strNonDisponibili As String, ByVal listabase As String)
		Dim indice As Integer
		Dim Mancanti As List(Of Integer)
		
		strCategoria = Trim(strCategoria)
		indice = primoNumero
		Mancanti = PettoraliMancante(txtNonDisponibili.Text)
		Dim categ As Engine.Dati.DatiCategoria = Gara.GetCategoria(strCategoria)
		If categ Is Nothing Then Exit Sub
		'inizio modifica per lista base
		For Each A As Engine.Dati.DatiAtleta In Gara.GetAtletiCategoria(categ, listabase)
			While Mancanti.Contains(indice)
				indice = indice + 1
			End While
			A.Pettorale = indice
			indice = indice + 1
		Next
		
		'fine modifica
		
	End Sub
	
	''' <summary>
	''' Sorting a copy with OrdinaTempiGriglia leaves the order of Gara.Atleti unchanged; numbers
	''' then follow the sorted order.
	''' </summary>
	Public Sub AssegnaPettoraliTempo(ByRef primoNumero As Short, ByRef strNonDisponibili As String)
		Dim indice As Integer
		Dim Mancanti As List(Of Integer)
		
		Mancanti = PettoraliMancante(txtNonDisponibili.Text)
		
		indice = primoNumero
		
		Dim L As New List(Of Engine.Dati.DatiAtleta)
		L.AddRange(Gara.Atleti.Values)
		'fare un controllo se sono 0 oppure 1
		If L.Count = 0 Then Exit Sub
		L.Sort(New Engine.Compare.OrdinaTempiGriglia())
		For Each At As Engine.Dati.DatiAtleta In L
			While Mancanti.Contains(indice)
				indice = indice + 1
			End While
			At.Pettorale = indice
			indice = indice + 1
		Next
		
	End Sub
	
	''' <summary>
	''' Same consecutive numbering, following the order GetAtletiInOrdineListaBase gives for the
	''' chosen list.
	''' </summary>
	Public Sub AssegnaPettoraliListaBase(ByRef primoNumero As Short, ByRef strNonDisponibili As String, ByVal listabase As String)
		Dim indice As Integer
		Dim Mancanti As List(Of Integer)
		
		indice = primoNumero
		
		Mancanti = PettoraliMancante(txtNonDisponibili.Text)
		
		For Each at As Engine.Dati.DatiAtleta In Gara.GetAtletiInOrdineListaBase(listabase)
			While Mancanti.Contains(indice)
				indice = indice + 1
			End While
			at.Pettorale = indice
			indice = indice + 1
		Next
	End Sub
	
	''' <summary>
	''' Each relay gets one base, and every member's number comes from GetPettorale(base, own
	''' Frazione). In XXXS mode the base is start/10 in Decimal and CInt rounds half to even, so 125
	''' gives 12 but 135 gives 14. Otherwise a start from 1000 to 1999 gives start-1000 (1005 gives
	''' 5), and any other start gives 1. Relays are sorted by OrdinaStaffettaSocieta. The base
	''' advances until none of a relay's numbers is unavailable, then by one per relay.
	''' </summary>
	Public Sub AssegnaPettoraliStaffetta(ByRef primoNumero As Short, ByRef strNonDisponibili As String, ByVal tipoXXXS As Boolean)
		Dim indice, indiceFrazione As Integer
		Dim Mancanti As List(Of Integer)
		
		indice = primoNumero
		Mancanti = PettoraliMancante(txtNonDisponibili.Text)
		
		If tipoXXXS Then
			indiceFrazione = CInt(Decimal.Truncate(indice) / 10)
		Else
			If indice >= 1000 AndAlso indice < 2000 Then
				indiceFrazione = indice - 1000
			Else
				indiceFrazione = 1
			End If
		End If
		
		Dim ls As New List(Of Engine.Dati.DatiStaffetta)
		ls.AddRange(Gara.Staffette.Values)
		ls.Sort(New Engine.Compare.OrdinaStaffettaSocieta())
		
		For Each Oggetto As Engine.Dati.DatiStaffetta In ls
			
			While Not ControlloPettorali(Mancanti, indiceFrazione, Oggetto.Atleti.Count, tipoXXXS)
				indiceFrazione += 1
			End While
			
			For Each at As Engine.Dati.DatiAtleta In Oggetto.GetAtleti(Gara)
				at.Pettorale = GetPettorale(indiceFrazione, at.Frazione, tipoXXXS)
			Next
			
			indiceFrazione = indiceFrazione + 1
			
		Next
	End Sub
	
	''' <summary>
	''' Example: base 12, frazione 3 gives 123 in XXXS mode; base 5, frazione 3 gives 3005
	''' otherwise.
	''' </summary>
	Public Function GetPettorale(ByVal base As Integer, ByVal frazione As Integer, ByVal tipoXXXS As Boolean) As Integer
		If tipoXXXS Then
			Return base * 10 + frazione
		Else
			Return frazione * 1000 + base
		End If
	End Function
	
	''' <summary>
	''' Checks fractions 1 through frazioni and fails on the first unavailable number; zero
	''' fractions always pass.
	''' </summary>
	Public Function ControlloPettorali(ByVal mancanti As List(Of Integer), ByVal base As Integer, ByVal frazioni As Integer, ByVal tipoXXXS As Boolean) As Boolean
		Dim indice As Integer = frazioni
		
		For frazione As Integer = 1 To indice
			Dim pettorale As Integer = GetPettorale(base, frazione, tipoXXXS)
			If mancanti.Contains(pettorale) Then
				Return False
			End If
		Next
		
		Return True
	End Function
	
	''' <summary>
	''' Opens another project and indexes its non-Vacante athletes by upper-cased Tessera and
	''' GetNome; a later duplicate key replaces an earlier one. A dictionary stays empty when its
	''' checkbox is off, so its lookups fail. A Tessera match wins over a name match. A copied
	''' number that is unavailable leaves the athlete's own number, with no fallback to the name
	''' match. Any exception, including one from opening the file, ends in the error box.
	''' </summary>
	Public Sub AssegnaPettoraliAltraGara(ByVal primoNumero As Short, ByVal strNonDisponibili As String, ByVal file As String)
		Dim indice As Integer
		Dim Mancanti As List(Of Integer)
		
		indice = primoNumero
		
		Mancanti = PettoraliMancante(txtNonDisponibili.Text)
		
		Try
			
			Dim ProgettoAltro As New Engine.Dati.DatiProgetto()
			ProgettoAltro.Apri(file)
			If ProgettoAltro.Gara Is Nothing Then Exit Sub
			
			Dim DizAtletiTessera As New Dictionary(Of String, Engine.Dati.DatiAtleta)
			Dim DizAtletiNome As New Dictionary(Of String, Engine.Dati.DatiAtleta)
			
			Dim key As String
			If chkStessaTessera.Checked Then
				For Each atA As Engine.Dati.DatiAtleta In ProgettoAltro.Gara.Atleti.Values
					If atA.Vacante Then
						Continue For
					End If
					If Not String.IsNullOrEmpty(atA.Tessera) Then
						key = atA.Tessera.ToUpper(Globalization.CultureInfo.InvariantCulture)
						DizAtletiTessera(key) = atA
					End If
					
				Next
			End If
			'solo se lo voglio
			If chkStessoNome.Checked Then
				For Each atA As Engine.Dati.DatiAtleta In ProgettoAltro.Gara.Atleti.Values
					If atA.Vacante Then
						Continue For
					End If
					If Not String.IsNullOrEmpty(atA.GetNome) Then
						key = atA.GetNome.ToUpper(Globalization.CultureInfo.InvariantCulture)
						DizAtletiNome(key) = atA
					End If
				Next
			End If
			
			For Each at As Engine.Dati.DatiAtleta In Gara.Atleti.Values
				If at.Vacante Then
					Continue For
				End If
				
				Dim riferimento As Engine.Dati.DatiAtleta = Nothing
				If DizAtletiTessera.TryGetValue(at.Tessera.ToUpper(Globalization.CultureInfo.InvariantCulture), riferimento) Then
					If Not Mancanti.Contains(riferimento.Pettorale) Then at.Pettorale = riferimento.Pettorale
				ElseIf DizAtletiNome.TryGetValue(at.GetNome.ToUpper(Globalization.CultureInfo.InvariantCulture), riferimento) Then
					If Not Mancanti.Contains(riferimento.Pettorale) Then at.Pettorale = riferimento.Pettorale
				End If
				
			Next
		Catch ex As Exception
			Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
		End Try
	End Sub
	
	''' <summary>
	''' Reads the Workbook stream of the .xls file and uses only the first worksheet: column 0 is
	''' the tessera, 1 the Cognome, 2 the Nome, 3 the number. Rows are skipped when column 3 is
	''' empty, converts to a negative value (-1 is the fallback passed) or is unavailable. A tessera
	''' match, compared case-insensitively, sets the number on every matching athlete. Only if none
	''' matches do the trimmed Cognome and Nome decide, again for all matches. Later rows overwrite
	''' earlier ones. doc is cleared after Close so the Finally block closes it only on early exit
	''' or error.
	''' </summary>
	Public Sub AssegnaPettoraliExcel(ByVal file As String)
		Dim Mancanti As List(Of Integer) = PettoraliMancante(txtNonDisponibili.Text)
		
		Dim doc As ExcelLibrary.CompoundDocumentFormat.CompoundDocument = Nothing
		Try
			doc = ExcelLibrary.CompoundDocumentFormat.CompoundDocument.Open(file)
			Dim buffer() As Byte = doc.GetStreamData("Workbook")
			If buffer Is Nothing Then
				Exit Sub
			End If
			Dim workbook As ExcelLibrary.SpreadSheet.Workbook = ExcelLibrary.BinaryFileFormat.WorkbookDecoder.Decode(New System.IO.MemoryStream(buffer))
			If workbook Is Nothing OrElse workbook.Worksheets.Count <= 0 Then
				Exit Sub
			End If
			Dim worksheet As ExcelLibrary.SpreadSheet.Worksheet = workbook.Worksheets.Item(0)
			
			Dim r As Integer
			Dim tessera, Cognome, Nome As String
			Dim pettorale As Integer
			Dim carica As Boolean
			
			For r = 0 To worksheet.Cells.Rows.Count - 1
				If worksheet.Cells(r, 3).Value Is Nothing Then
					Continue For
				End If
				
				tessera = ""
				Cognome = ""
				Nome = ""
				
				If worksheet.Cells(r, 0).Value IsNot Nothing Then
					tessera = worksheet.Cells(r, 0).Value.ToString().Trim()
				End If
				If worksheet.Cells(r, 1).Value IsNot Nothing Then
					Cognome = worksheet.Cells(r, 1).Value.ToString().Trim()
				End If
				If worksheet.Cells(r, 2).Value IsNot Nothing Then
					Nome = worksheet.Cells(r, 2).Value.ToString().Trim()
				End If
				
				' Pettorale numerico
				pettorale = Evnovo.Utils.Instance.ConvertTo(worksheet.Cells(r, 3).Value.ToString(), -1)
				If pettorale < 0 Then Continue For
				
				If Mancanti.Contains(pettorale) Then Continue For
				
				carica = False
				
				If Not String.IsNullOrEmpty(tessera) Then
					For Each at As Engine.Dati.DatiAtleta In Gara.Atleti.Values
						If String.Compare(tessera, at.Tessera, True) = 0 Then
							at.Pettorale = pettorale
							carica = True
						End If
					Next
				End If
				
				If carica Then
					Continue For
				End If
				
				For Each at As Engine.Dati.DatiAtleta In Gara.Atleti.Values
					
					Dim cg As String = at.Cognome
					If cg Is Nothing Then
						cg = ""
					Else
						cg = cg.Trim()
					End If
					Dim nm As String = at.Nome
					If nm Is Nothing Then
						nm = ""
					Else
						nm = nm.Trim()
					End If
					
					If String.Compare(Cognome, cg, True) = 0 And String.Compare(Nome, nm, True) = 0 Then
						at.Pettorale = pettorale
						carica = True
					End If
				Next
				
			Next
			doc.Close()
			doc = Nothing
		Catch ex As Exception
			Evnovo.Windows.MsgBoxEx.ShowException(ex.Message, LM.T("Errore importazione file."), ex, MessageBoxButtons.OK, Evnovo.Windows.ExtendedMessageBoxIcon.Error)
		Finally
			If doc IsNot Nothing Then doc.Close()
		End Try
		
	End Sub
	
	''' <summary>
	''' ViewBianco keeps the default look and is used to clear earlier red marks.
	''' </summary>
	Private Sub LoadViews()
		ViewRosso = New SourceGrid.Cells.Views.Cell
		ViewRosso.BackColor = System.Drawing.ColorTranslator.FromOle(COLORE_ROSSO)
		ViewBianco = New SourceGrid.Cells.Views.Cell
	End Sub
	
	''' <summary>
	''' Starts with an empty entry ahead of the ListeBase keys. Load drops it from cmbListaBase,
	''' while the grid editor keeps it as a choice.
	''' </summary>
	Private Function GetListeBase() As List(Of String)
		Dim L As New List(Of String)
		L.Add("")
		For Each nome As String In Obterex.Engine.Managers.Elenchi.Instance.ListeBase.Keys
			L.Add(nome)
		Next
		Return L
	End Function
	
	''' <summary>
	''' Only fills the text box; cmdFine checks that the file exists.
	''' </summary>
	Private Sub cmdApriGara_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdApriGara.Click
		Dim openFD As New OpenFileDialog
		openFD.Filter = "Gara Obterex (*.og4)|*.og4"
		openFD.ShowReadOnly = False
		openFD.FileName = ""
		If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
			txtFileGara.Text = openFD.FileName
		End If
	End Sub
	
	Private Sub cmdCaricaExcel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCaricaExcel.Click
		Dim openFD As New OpenFileDialog
		openFD.Filter = LM.T("File Excel (*.xls)|*.xls")
		openFD.ShowReadOnly = False
		openFD.FileName = ""
		If openFD.ShowDialog = Windows.Forms.DialogResult.OK Then
			txtExcel.Text = openFD.FileName
		End If
	End Sub
	
	''' <summary>
	''' Opens FileGuida at a fixed topic id.
	''' </summary>
	Private Sub Frm_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles Me.HelpRequested
		Windows.Forms.Help.ShowHelp(Me, FileGuida, Windows.Forms.HelpNavigator.TopicId, "1069")
	End Sub
End Class
