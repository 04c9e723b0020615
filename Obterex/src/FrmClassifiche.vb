''' <summary>
''' Shows the final standings of one category of the current race in a grid and prints them to PDF.
''' On load the form is translated, the grid header is built and the combo is filled with every
''' category of the race. Choosing a category rebuilds the grid rows from the race's ranking list.
''' The print button looks the category up again by the combo's text and passes it to the main
''' form's PDF printing. Score races get a sixth column for score points.
''' </summary>
Friend Class FrmClassifiche
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The race is read from the engine instance on every access instead of being stored on the
    ''' form.
    ''' </summary>
    Private ReadOnly Property Gara As Engine.Dati.DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property


	Private Sub CmbCategoria_SelectedIndexChanged(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmbCategoria.SelectedIndexChanged
		VisualizzaCategoria(CType(Me.CmbCategoria.SelectedItem, Engine.Dati.DatiCategoria))
	End Sub

	Private Sub CmdEsci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdEsci.Click
		Me.Close()
	End Sub

	Private Sub CmdStampa_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdStampa.Click
		Dim categoria As Engine.Dati.DatiCategoria
		' The category is looked up by the combo text, not taken from SelectedItem; when the
		' lookup yields Nothing the user is warned and nothing is printed.
		categoria = MyEngine.Instance.Gara.GetCategoria(CmbCategoria.Text)
		If categoria Is Nothing Then
			MsgBox(LM.T("Selezionare la categoria"), MsgBoxStyle.Exclamation, LM.T("Classifiche"))
			Exit Sub
		End If

        frmMain.Instance.StampaPDF(Obterex.PDF.TipoStampaPDF.ClassificaFinale, categoria, Nothing, False, False)

	End Sub

	Private Sub FrmClassifiche_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load

		LM.Translate(Me, Me.ToolTip1)

		' The header must exist before any category is shown, because VisualizzaCategoria reuses
		' the column count set here.
		IntestazioneGriglia()

		For Each categoria As Engine.Dati.DatiCategoria In Gara.Categorie.Values
			Me.CmbCategoria.Items.Add(categoria)
		Next


	End Sub

	Private Sub IntestazioneGriglia()
		Dim h As SourceGrid.Cells.ColumnHeader

		' There are five columns, or six for Score races, plus one fixed row for the headers.
		Griglia.Redim(1, CInt(IIf(Gara.TipoGara = Engine.Enums.TypeGara.Score, 6, 5)))
		Griglia.FixedRows = 1

		h = New SourceGrid.Cells.ColumnHeader(LM.T("POS."))
		h.AutomaticSortEnabled = False
		Griglia(0, 0) = h
		Griglia.Columns(0).Width = 60

		h = New SourceGrid.Cells.ColumnHeader(LM.T("Nome"))
		h.AutomaticSortEnabled = False
		Griglia(0, 1) = h
		Griglia.Columns(1).Width = 130

		h = New SourceGrid.Cells.ColumnHeader(LM.T("Società"))
		h.AutomaticSortEnabled = False
		Griglia(0, 2) = h
		Griglia.Columns(2).Width = 80

        h = New SourceGrid.Cells.ColumnHeader(LM.T("Tempo"))
		h.AutomaticSortEnabled = False
		Griglia(0, 3) = h
		Griglia.Columns(3).Width = 60

		h = New SourceGrid.Cells.ColumnHeader(LM.T("Punti"))
		h.AutomaticSortEnabled = False
		Griglia(0, 4) = h
		Griglia.Columns(4).Width = 40

		If Gara.TipoGara = Engine.Enums.TypeGara.Score Then
			h = New SourceGrid.Cells.ColumnHeader(LM.T("P.Score"))
			h.AutomaticSortEnabled = False
			Griglia(0, 5) = h
			Griglia.Columns(5).Width = 40
		End If

    End Sub

    Private Sub VisualizzaCategoria(categoria As Engine.Dati.DatiCategoria)

        ' Shrinking to one row drops the previous athletes but keeps the header row and the column
        ' layout.
        Griglia.Redim(1, Griglia.ColumnsCount)

        Dim listaPos As List(Of Engine.Dati.DatiAtleta)
        listaPos = Gara.GetPosizioni(categoria, Helpers.Instance.MostraPunti)
        Dim indrow As Integer = 1

        For Each atleta As Engine.Dati.DatiAtleta In listaPos
            ' Rows are appended after the header, so indrow starts at 1 and grows by one per
            ' athlete.
            Griglia.Rows.Insert(indrow)

            ' Only classified (CLA) athletes get a position; the others show "-" here and a status
            ' description in the time column.
            Griglia(indrow, 0) = New SourceGrid.Cells.Cell(String.Format("{0}", IIf(atleta.Situazione = Engine.Enums.TypeSituazione.CLA, atleta.Posizione, "-")))
            Griglia(indrow, 1) = New SourceGrid.Cells.Cell(atleta.GetNome)
            Griglia(indrow, 2) = New SourceGrid.Cells.Cell(atleta.Societa)
            If atleta.Situazione = Engine.Enums.TypeSituazione.CLA Then
                ' Tenths are shown when either the print option or the race's import setting asks
                ' for them.
                Griglia(indrow, 3) = New SourceGrid.Cells.Cell(Engine.Utils.Instance.TsToString(atleta.TempoTotale, MyEngine.Instance.Opzioni.StampaDecimi OrElse Gara.ImportaDecimi))
            Else
                Griglia(indrow, 3) = New SourceGrid.Cells.Cell(Helpers.Instance.GetDescrizioneStato(atleta.Situazione))
            End If


            ' The same flag was passed to GetPosizioni; when points are hidden the column shows
            ' "-".
            If Helpers.Instance.MostraPunti Then
                ' In GSS scoring, athletes marked as individual show "Indiv." instead of a point
                ' value.
                If (Gara.TipoPunteggio = Engine.Enums.PunteggiType.GSS) And atleta.GSSIndividuale Then
                    Griglia(indrow, 4) = New SourceGrid.Cells.Cell(LM.T("Indiv."))
                Else
                    Griglia(indrow, 4) = New SourceGrid.Cells.Cell(Helpers.Instance.FormatPunteggio(atleta.Punti))
                End If
            Else
                Griglia(indrow, 4) = New SourceGrid.Cells.Cell("-")
            End If

            ' This column only exists for Score races, matching the header built in
            ' IntestazioneGriglia.
            If Gara.TipoGara = Engine.Enums.TypeGara.Score Then
                Griglia(indrow, 5) = New SourceGrid.Cells.Cell(String.Format("{0}", atleta.PuntiTotali))

            End If

            indrow += 1
        Next

    End Sub


    Private Sub Frm_HelpRequested(sender As Object, hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
        ' F1 on this form opens the help file at a fixed topic id.
        System.Windows.Forms.Help.ShowHelp(Me, FileGuida, HelpNavigator.TopicId, "1028")

    End Sub


End Class
