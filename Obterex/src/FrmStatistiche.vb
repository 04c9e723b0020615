' Builds a read-only statistics table when the form loads, then lets the user print or close it.
' The load handler creates a SourceGrid with a fixed header row and thirteen columns. It adds one
' row per category of the current competition, then a blank row and a totals row. Each row's
' figures come from Helpers.Instance.GetStatistiche, which returns a dictionary keyed by situation
' and leaves the two counts in its Nc and Iscritti arguments. The competition is read through the
' Gara property.
Option Strict Off
Option Explicit On
Imports Obterex.Engine
Imports SourceGrid
Imports System.Drawing


Partial Friend Class FrmStatistiche
	Inherits System.Windows.Forms.Form
	#Region "Membri e Proprietà"
#End Region

    #Region "Eventi"
    Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
        Me.Close()
    End Sub

    Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
		' Printing is handed to the main form, and this form's grid is not passed to it.
		frmMain.StampaStatistiche()
	End Sub

	Private Sub FrmStatistiche_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me, ToolTip1)
		
		' The grid starts with only the header row. Data rows are inserted later at index i, so 13
		' columns must match the header indices 0 to 12 set below.
		Griglia.Redim(1, 13)
		Griglia.FixedRows = 1
        Dim colH As SourceGrid.Cells.ColumnHeader = New SourceGrid.Cells.ColumnHeader(LM.T("Categoria"))
		' With header sorting off, a click on a header cannot reorder the rows and move the totals
		' row away from the bottom.
		colH.AutomaticSortEnabled = False
		Griglia(0, 0) = colH
		Griglia.Columns(0).Width = 140

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("Atleti"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 1) = colH
		Griglia.Columns(1).Width = 40

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("Liberi"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 2) = colH
		Griglia.Columns(2).Width = 40

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("IP"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 3) = colH
		Griglia.Columns(3).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("CL"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 4) = colH
		Griglia.Columns(4).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("FT"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 5) = colH
		Griglia.Columns(5).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("PE"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 6) = colH
		Griglia.Columns(6).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("PM"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 7) = colH
		Griglia.Columns(7).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("RI"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 8) = colH
		Griglia.Columns(8).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("SQ"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 9) = colH
		Griglia.Columns(9).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("DI"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 10) = colH
		Griglia.Columns(10).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("GA"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 11) = colH
		Griglia.Columns(11).Width = 30

        colH = New SourceGrid.Cells.ColumnHeader(LM.T("NP"))
		colH.AutomaticSortEnabled = False
		Griglia(0, 12) = colH
		Griglia.Columns(12).Width = 30

		Dim Iscritti As Integer, Nc As Integer
		Dim Stat As Dictionary(Of Engine.Enums.TypeSituazione, Integer)
		' Row 0 is the fixed header, so category rows start at index 1.
		Dim i As Integer = 1
		With Gara
			For Each cat As Engine.Dati.DatiCategoria In .Categorie.Values
                ' Both counters are reset before every call, and the values they hold afterwards
                ' are what the row shows.
                Iscritti = 0 : Nc = 0
                Stat = Helpers.Instance.GetStatistiche(cat, Nc, Iscritti)

                ' Inserting at i appends after the rows already added, so categories appear in the
                ' order of Categorie.Values.
                Griglia.Rows.Insert(i)
				Griglia(i, 0) = New SourceGrid.Cells.Cell(cat.Nome)
				Griglia(i, 1) = New SourceGrid.Cells.Cell(Nc)
				Griglia(i, 2) = New SourceGrid.Cells.Cell(Iscritti)
				' Indexing the dictionary throws KeyNotFoundException if a situation key is
				' absent, so GetStatistiche must return all ten keys used here.
				Griglia(i, 3) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.PAR))
				Griglia(i, 4) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.CLA))
				Griglia(i, 5) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.FTM))
				Griglia(i, 6) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.ERR))
				Griglia(i, 7) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.MAN))
				Griglia(i, 8) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.RIT))
				Griglia(i, 9) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.SQU))
				Griglia(i, 10) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.DIS))
				Griglia(i, 11) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.GAR))
				Griglia(i, 12) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.NPA))
				i = i + 1
			Next
		End With
		
		' This empty row separates the categories from the totals. For example, with three
		' categories, rows 1 to 3 hold the categories, row 4 stays blank and the totals go in row
		' 5.
		Griglia.Rows.Insert(i)
		i = i + 1
		Griglia.Rows.Insert(i)
		Iscritti = 0 : Nc = 0
        ' Passing Nothing instead of a category gives the figures shown on the TOTALE row.
        Stat = Helpers.Instance.GetStatistiche(Nothing, Nc, Iscritti)
        Griglia(i, 0) = New SourceGrid.Cells.Cell(LM.T("TOTALE"))
		Griglia(i, 1) = New SourceGrid.Cells.Cell(Nc)
		Griglia(i, 2) = New SourceGrid.Cells.Cell(Iscritti)
		Griglia(i, 3) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.PAR))
		Griglia(i, 4) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.CLA))
		Griglia(i, 5) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.FTM))
		Griglia(i, 6) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.ERR))
		Griglia(i, 7) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.MAN))
		Griglia(i, 8) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.RIT))
		Griglia(i, 9) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.SQU))
		Griglia(i, 10) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.DIS))
		Griglia(i, 11) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.GAR))
		Griglia(i, 12) = New SourceGrid.Cells.Cell(Stat(Engine.Enums.TypeSituazione.NPA))
	End Sub
#End Region

    #Region "Properties Windows Form"
    ''' <summary>
    ''' The property keeps no copy, so every access reads MyEngine.Instance.Gara again.
    ''' </summary>
    Private ReadOnly Property Gara As Obterex.Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property
#End Region

End Class
