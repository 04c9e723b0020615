' A dialog for editing one route: a name, a length, a climb and an ordered list of point names.
' Load copies the route into three text boxes and a grid with one row per point name. The user can
' add, delete or reorder rows, or pick a point from a selection dialog. OK checks the fields and
' point names against the document's points before writing them back into the same route object.
' Preview builds a throwaway route from the unsaved fields and shows it as an image.
Imports Obterex.Engine

Public Class FrmPercorsi

  ''' <summary>
  ''' Supplies the points in Doc.File.Points, which are used for the OK check, the point picker and
  ''' the preview.
  ''' </summary>
  Public Doc As frmDocument
  ''' <summary>
  ''' The route being edited. cmdOk_Click overwrites its fields only after every check passes.
  ''' </summary>
  Public Percorso As Dati.DatiPercorsoLista

  Private Sub FrmPercorsi_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    LM.Translate(Me)
    CaricaGliglia()
  End Sub

  ''' <summary>
  ''' Runs once from Load, when the grid is still empty. Column 0 holds the point name, and column 1
  ''' holds a "..." marker that Griglia_CellClick treats as a picker button.
  ''' </summary>
  Private Sub CaricaGliglia()
    Dim indice As Integer


    TxtDescrizione.Text = Percorso.Name
    TxtLunghezza.Text = Percorso.Lenght
    TxtDislivello.Text = Percorso.Climb

    For i As Integer = 0 To Percorso.Points.Count - 1
      indice = Griglia.Rows.Add()
      Griglia(0, indice).Value = Percorso.Points(i)
      Griglia(1, indice).Value = "..."
    Next i
    Griglia.RefreshEdit()
  End Sub

  Private Sub OnEditingControlShowing(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewEditingControlShowingEventArgs)
    If TypeOf (e.Control) Is ComboBox Then
      Dim combo As ComboBox = (CType(e.Control, ComboBox))
      ' With DropDown style, the user can type text that is not in the combo box list.
      combo.DropDownStyle = ComboBoxStyle.DropDown
    End If
  End Sub

  Public Sub New(doc As frmDocument, per As Dati.DatiPercorsoLista)

    ' This call is required by the designer.
    InitializeComponent()
    Me.Doc = doc
    ' A missing route is replaced by an empty one, so the load and save code can read its members
    ' without checking for Nothing.
    If per Is Nothing Then per = New Dati.DatiPercorsoLista
    Percorso = per

  End Sub

  Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

    ' The first failing check shows a message and returns, which leaves the dialog open and the
    ' route unchanged.
    If TxtDescrizione.Text = "" Then
      MsgBox(LM.T("Manca Descrizione Percorso."), MsgBoxStyle.Exclamation, LM.T("Errore"))
      Exit Sub
    End If
    If TxtLunghezza.Text = "" Then
      MsgBox(LM.T("Manca Lunghezza Percorso."), MsgBoxStyle.Exclamation, LM.T("Errore"))
      Exit Sub
    End If
    If TxtDislivello.Text = "" Then
      MsgBox(LM.T("Manca Dislivello Percorso."), MsgBoxStyle.Exclamation, LM.T("Errore"))
      Exit Sub
    End If


    Dim i As Integer
    Dim punto As String
    Dim trovato As Boolean

    ' Each grid name must equal a point name in the document. For example, rows "A" and "B"
    ' against a document with only "A" report "B" and save nothing.
    For i = 0 To Griglia.RowCount - 1
      punto = Griglia(0, i).Value
      trovato = False
      For Each p As Dati.DatiPunto In Doc.File.Points
        If p.Name = punto Then
          trovato = True
          Exit For
        End If
      Next p
      If Not trovato Then
        MessageBox.Show(LM.T("Punto mancante {0}", punto), LM.T("Errore"), MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Exit Sub
      End If
    Next i
    Percorso.Name = TxtDescrizione.Text
    Percorso.Lenght = TxtLunghezza.Text
    Percorso.Climb = TxtDislivello.Text
    ' Points is rebuilt in grid order. String.Format turns an empty cell value into an empty
    ' string.
    Percorso.Points.Clear()
    For i = 0 To Griglia.RowCount - 1
      Percorso.Points.Add(String.Format("{0}", Griglia(0, i).Value))
    Next i
    Me.DialogResult = DialogResult.OK
  End Sub

  Private Sub cmdNuova_Click(sender As Object, e As EventArgs) Handles cmdNuova.Click
    Dim indice As Integer
    indice = Griglia.Rows.Add()
    ' A blank row goes through the same name check at OK as any other row.
    Griglia(0, indice).Value = ""
    Griglia(1, indice).Value = "..."
  End Sub

  Private Sub Griglia_CellClick(sender As Object, e As DataGridViewCellEventArgs) Handles Griglia.CellClick
    ' Only clicks in column 1 open the picker. RowIndex -1 is the header row.
    If e.ColumnIndex = 1 AndAlso e.RowIndex >= 0 Then
      Using s As New frmSelPunti(Doc)
        If s.ShowDialog() = DialogResult.OK Then
          Griglia(0, e.RowIndex).Value = s.Punto.Name
        End If
      End Using
    End If
  End Sub

  Private Sub cmdCancella_Click(sender As Object, e As EventArgs) Handles cmdCancella.Click

    Dim righe As New List(Of Integer)
    Dim r As Integer
    ' Several selected cells can share a row, so each row is listed once. Rows are then removed
    ' from the highest index down so that earlier removals don't shift the rows still to go. For
    ' example, rows 1 and 3 are removed as 3, then 1.
    For i As Integer = 0 To Griglia.SelectedCells.Count - 1
      r = Griglia.SelectedCells(i).RowIndex
      If Not righe.Contains(r) Then righe.Add(r)
    Next
    righe.Sort()
    righe.Reverse()
    For Each riga As Integer In righe
      Griglia.Rows.RemoveAt(riga)
    Next
  End Sub

  Private Sub cmdUp_Click(sender As Object, e As EventArgs) Handles cmdUp.Click

    If Griglia.SelectedCells.Count <= 0 Then Exit Sub
    Dim riga As Integer = Griglia.SelectedCells(0).RowIndex
    If riga <= 0 Then Exit Sub
    Dim r As DataGridViewRow = Griglia.Rows(riga)
    ' The selection and current cell are cleared before the row is detached. The row is reselected
    ' afterwards so that repeated clicks keep moving the same row.
    Griglia.ClearSelection()
    Griglia.CurrentCell = Nothing
    riga -= 1
    Griglia.Rows.Remove(r)
    Griglia.Rows.Insert(riga, r)
    Griglia.Rows(riga).Selected = True
    Griglia.CurrentCell = Griglia.Rows(riga).Cells(0)

  End Sub

  Private Sub cmdDown_Click(sender As Object, e As EventArgs) Handles cmdDown.Click

    If Griglia.SelectedCells.Count <= 0 Then Exit Sub
    Dim riga As Integer = Griglia.SelectedCells(0).RowIndex
    ' The last row has nowhere to move down to.
    If riga >= (Griglia.Rows.Count - 1) Then Exit Sub
    Dim r As DataGridViewRow = Griglia.Rows(riga)
    Griglia.ClearSelection()
    Griglia.CurrentCell = Nothing
    riga += 1
    Griglia.Rows.Remove(r)
    Griglia.Rows.Insert(riga, r)
    Griglia.Rows(riga).Selected = True
    Griglia.CurrentCell = Griglia.Rows(riga).Cells(0)
  End Sub

  Private Sub cmdAnteprimaPercorso_Click(sender As Object, e As EventArgs) Handles cmdAnteprimaPercorso.Click

    ' The preview uses the current, unchecked field values and does not touch Percorso.
    Dim per As New Dati.DatiPercorsoLista()
    per.Name = TxtDescrizione.Text
    per.Lenght = TxtLunghezza.Text
    per.Climb = TxtDislivello.Text

    For i As Integer = 0 To Griglia.RowCount - 1
      per.Points.Add(String.Format("{0}", Griglia(0, i).Value))
    Next

    ' GetPoints looks up the route's names among the document's points.
    Dim points As List(Of Dati.DatiPunto) = per.GetPoints(Doc.File.Points)
    Dim img As Drawing.Bitmap = LDImage.Instance.CreaImmagine(points,
                                                             Doc.File.ListType,
                                                             Doc.File.Description,
                                                             per.Name,
                                                             per.Lenght,
                                                             per.Climb, False, "", "", "", False)
    Using frm As New FrmAnteprima(img)
      frm.ShowDialog()
    End Using
  End Sub

  Private Sub FrmModificaGara_HelpRequested(ByVal sender As Object, ByVal hlpevent As System.Windows.Forms.HelpEventArgs) Handles MyBase.HelpRequested
    Help.ShowHelp(Me, "Obterex.chm", HelpNavigator.TopicId, "1144")
  End Sub

End Class
