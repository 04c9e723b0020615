' Shows, for a chosen category and radio point, the ranked athletes with their time at that point,
' and prints the category's final ranking to PDF. On load the form is translated, the four-column
' header is built, and both combo boxes are filled from the engine's current race. A change in
' either combo redraws the grid, but nothing is drawn until both have a selection.
Imports Obterex.Engine
Imports Obterex.Engine.Utils

Friend Class FrmClassifichePuntiRadio
	Inherits System.Windows.Forms.Form

	Private ReadOnly Property Gara As Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property

	''' <summary>
	''' Shared by both combos, so the selections can be made in either order.
	''' </summary>
	Private Sub CmbCategoria_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbCategoria.SelectedIndexChanged, cmbPunto.SelectedIndexChanged
		VisualizzaCategoria(DirectCast(Me.CmbCategoria.SelectedItem, Dati.DatiCategoria), DirectCast(Me.cmbPunto.SelectedItem, PuntoRadioTemp))
	End Sub
	Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
		Me.Close()
	End Sub

	Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
		Dim Categoria As Dati.DatiCategoria
		' Looked up by the combo's text rather than its selected item, so an empty or unmatched
		' text gives Nothing and shows the warning.
		Categoria = MyEngine.Instance.Gara.GetCategoria(CmbCategoria.Text)

		If Categoria Is Nothing Then
			MsgBox(LM.T("Selezionare la categoria"), MsgBoxStyle.Exclamation, LM.T("Classifiche"))
			Exit Sub
		End If
		' Only the category is passed; the selected radio point does not affect the printout.
		frmMain.Instance.StampaPDF(PDF.TipoStampaPDF.ClassificaFinale, Categoria, Nothing, False, False)
	End Sub

	Private Sub FrmClassifichePuntiRadio_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		LM.Translate(Me, ToolTip1)

		IntestazioneGriglia()

		For Each cat As Dati.DatiCategoria In Gara.Categorie.Values
			Me.CmbCategoria.Items.Add(cat)
		Next

		For Each punto As PuntoRadioTemp In PuntoRadioTemp.GetPunti(Gara)
			Me.cmbPunto.Items.Add(punto)
		Next
	End Sub

	Private Sub IntestazioneGriglia()
		' Row 0 becomes the fixed header; data rows are added below it.
		Griglia.Redim(1, 4)
		Griglia.FixedRows = 1

		Dim col As New SourceGrid.Cells.ColumnHeader(LM.T("POS."))
		col.AutomaticSortEnabled = False
		Griglia(0, 0) = col
		Griglia.Columns(0).Width = 60

		col = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))
		col.AutomaticSortEnabled = False
		Griglia(0, 1) = col
		Griglia.Columns(1).Width = 130

		col = New SourceGrid.Cells.ColumnHeader(LM.T("Società"))
		col.AutomaticSortEnabled = False
		Griglia(0, 2) = col
		Griglia.Columns(2).Width = 80

		col = New SourceGrid.Cells.ColumnHeader(LM.T("Tempo"))
		col.AutomaticSortEnabled = False
		Griglia(0, 3) = col
		Griglia.Columns(3).Width = 60
	End Sub

	Private Sub VisualizzaCategoria(ByVal categoria As Dati.DatiCategoria, ByVal punto As PuntoRadioTemp)
		If categoria Is Nothing Then Exit Sub

		If punto Is Nothing Then Exit Sub

		' Cuts the grid back to the header row, dropping earlier results while keeping columns and
		' headers.
		Griglia.Redim(1, Griglia.ColumnsCount)

		' The list order gives the positions: the first athlete is shown as 1.
		Dim lista As List(Of Dati.DatiAtleta) = Gara.ClassificaPuntoRadio(categoria, punto.CodiceEx)

		Dim count As Integer = 1
		For Each Atleta As Dati.DatiAtleta In lista
			' Count always equals the current row count, so each row is appended in list order.
			Griglia.Rows.Insert(count)
			Griglia(count, 0) = New SourceGrid.Cells.Cell(String.Format("{0}", count))
			Griglia(count, 1) = New SourceGrid.Cells.Cell(Atleta.GetNome)
			Griglia(count, 2) = New SourceGrid.Cells.Cell(Atleta.Societa)

			Dim ts As TimeSpan = Nothing
			' A ranked athlete may have no time for this point; a dash placeholder is shown
			' instead.
			Dim found As Boolean = Atleta.PuntiRadioRelative.TryGetValue(punto.CodiceEx, ts)

			If found Then
				Griglia(count, 3) = New SourceGrid.Cells.Cell(Utils.Instance.TsToString(ts, MyEngine.Instance.Opzioni.StampaDecimi OrElse Gara.ImportaDecimi))
			Else
				Griglia(count, 3) = New SourceGrid.Cells.Cell("--:--:--")
			End If

			count += 1
		Next
	End Sub

	Private Sub Frm_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

	End Sub
End Class
