' A SourceGrid cell controller that copies edits into the athlete object behind the grid's first
' selected row. The column that changed decides the action: a tessera lookup, a vacancy flag, a
' quota recalculation with a grid refresh, or marking the quota as manual. After any change, the
' athlete's category is flagged as modified. Each Update helper reads the athlete through
' GetAtleta and returns quietly when no row is selected.
Imports Obterex.Engine
Imports Obterex.Engine.Managers
Imports SourceGrid.Cells.Controllers
Imports SG = SourceGrid

Public Class ValueChangedEvent
	Inherits ControllerBase
	Public Grid As SG.DataGrid

	Friend ReadOnly Property Gara() As Dati.DatiGara
		Get
			Return MyEngine.Instance.Gara
		End Get
	End Property


Public Overrides Sub OnValueChanged(ByVal sender As SG.CellContext, ByVal e As System.EventArgs)
	MyBase.OnValueChanged(sender, e)

	' Exceptions from any column handler are shown in a message box instead of propagating to the
	' grid.
	Try


	' Columns 3 to 6 match but do nothing, so for them, as for unlisted columns, only
	' UpdateCategoria runs.
	Select Case (sender.Position.Column)
		Case 1
			UpdateTessera(sender.Value.ToString())
		Case 2
			UpdateVacante(sender.Value.ToString())
		Case 7,8,9,10
			UpdateQuota()
			' Repaints the grid after the quota has been recalculated.
			If Not (sender.Grid Is Nothing) Then  sender.Grid.Refresh()
		Case 16
			UpdateQuotaManuale(CDbl(sender.Value))
		Case 3
		Case 4
		Case 5
		Case 6
	End Select
	UpdateCategoria()
	
	Catch Ex as exception
		System.Windows.Forms.MessageBox.Show(Ex.Message)
	
	End try
End Sub

	Friend Sub UpdateTessera(ByVal value As String)
		' An unknown tessera returns Nothing, which leaves the row unchanged.
		Dim ea As Dati.ElencoAtleta = Elenchi.Instance.GetAtleta(value, "ITA")
		If ea Is Nothing Then Return
		Dim da As Dati.DatiAtleta
		Try
			da = GetAtleta()
		Catch Ex As Exception
			Return
		End Try
		If da Is Nothing Then Return
		' The comparison ignores case, so a row already holding this tessera is not overwritten.
		If String.Compare(da.Tessera, value, True) = 0 Then Return

		da.Nome = ea.Nome
		da.Cognome = ea.Cognome
		da.CalleRo = ea.CalleRo
		da.CodiceSocieta = ea.CodiceSocieta
		da.Nazione = ea.Nazione
		da.Vacante = False
		da.Sesso = ea.GetSesso()
		da.Agonista = ea.Agonista
	End Sub

	Friend Sub UpdateVacante(ByVal str As String)
		Dim da As Dati.DatiAtleta
		Try
			da = GetAtleta()
		Catch Ex As Exception
			Return
		End Try
		If da Is Nothing Then Return
		da.Vacante = Utils.Instance.IsVacant(da.Cognome)
	End Sub

	Friend Sub UpdateQuota()
		Dim da As Dati.DatiAtleta
		Try
			da = GetAtleta()
		Catch Ex As Exception
			Return
		End Try
		If da Is Nothing Then Return


		da.RicalcolaQuota(Gara)
	End Sub

	Friend Sub UpdateSocieta(ByVal codice As Integer)
		Dim nome As String = Elenchi.Instance.GetNomeSocieta(codice, "ITA")
		Dim da As Dati.DatiAtleta
		Try
			da = GetAtleta()
		Catch Ex As Exception
			Return
		End Try
		If da Is Nothing Then Return
		da.Societa = nome
	End Sub

	Friend Sub UpdateQuotaManuale(ByVal value As Double)
		Dim da As Dati.DatiAtleta
		Try
			da = GetAtleta()
		Catch Ex As Exception
			Return
		End Try
		If da Is Nothing Then Return
		' Only the flag is set here; the typed value is not stored by this method.
		If da.QuotaManuale = True Then Return
		da.QuotaManuale = True
	End Sub

	Public Sub New(ByVal grid As SG.DataGrid)
		MyBase.New
		Me.Grid = grid
	End Sub

	Public Function GetAtleta() As Dati.DatiAtleta
		' Only the first selected row is used, and any other selected rows are ignored.
		If Grid.SelectedDataRows.Length > 0 Then
			Return CType(Grid.SelectedDataRows(0), Dati.DatiAtleta)
		End If
		Return Nothing
	End Function

	Friend Sub UpdateCategoria()
		Dim da As Dati.DatiAtleta = GetAtleta()
		If da Is Nothing Then Return
		Dim dc As Dati.DatiCategoria = Gara.GetCategoria(da.Categoria)
		If dc Is Nothing Then Return
		dc.Modificata = True
	End Sub

End Class
