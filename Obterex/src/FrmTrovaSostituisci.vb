' Find-and-replace dialog working on column 1 of the grid belonging to the form passed to the
' constructor. Current holds the row of the latest match, with 0 meaning none. Successivo advances
' Current and highlights the matching cell, and Sostituisci rewrites that cell, so a find must
' come before a replace. The checkbox selects case-sensitive or case-insensitive comparison for
' both.
Option Strict Off
Option Explicit On
Imports SourceGrid
Friend Class FrmTrovaSostituisci
  Inherits System.Windows.Forms.Form
	''' <summary>
	''' Row of the last match; 0 means no match yet, so the next search starts at row 1.
	''' </summary>
	Dim Current As Short
	Dim GridForm As FrmElencoSocietaEx
  ''' <summary>
  ''' Cell currently drawn with the selection view, kept so its plain view can be restored later.
  ''' </summary>
  Private LastCell As SourceGrid.Cells.Cell = Nothing

  Public Sub New(ByVal form As FrmElencoSocietaEx)
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()
    GridForm = form
  End Sub
	Private Sub cmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
		Me.Close()
	End Sub
	
	Private Sub cmdSostituisci_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdSostituisci.Click
    Sostituisci()
    Successivo()
	End Sub

	Private Sub cmdSostituisciTutto_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSostituisciTutto.Click
    ' Starting from 0 searches from row 1; the loop ends when Successivo finds nothing and resets
    ' Current to 0, which also makes the final Sostituisci do nothing.
    Current = 0
    Do
      Successivo()
      Sostituisci()

    Loop While Current > 0
	End Sub

	Private Sub CmdSuccessivo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdSuccessivo.Click
    Successivo()
	End Sub


	Private Sub Successivo()
    Dim i As Short
    Dim R As Object
    If txtTrova.Text = "" Then
      MsgBox(LM.T("Stringa 'trova' vuota."), MsgBoxStyle.Exclamation)
      Exit Sub
    End If
    Current = Current + 1
    With GridForm
      ' For example, with Current 3 and 6 rows, rows 4 and 5 are scanned; InStr returns 0 when the
      ' text is absent.
      For i = Current To .Griglia.RowsCount - 1
        If chkMaiuscoleMinuscole.CheckState = CheckState.Checked Then
          R = InStr(1, .Griglia(i, 1).Value, txtTrova.Text, CompareMethod.Binary)
        Else
          R = InStr(1, .Griglia(i, 1).Value, txtTrova.Text, CompareMethod.Text)
        End If

        If R > 0 Then
          Current = i
          If (.Griglia.RowsCount > 1) Then
            .Griglia.Selection.FocusRow(i)


            ' Return the previous match's cell to the plain view before highlighting the new one.
            If Not LastCell Is Nothing Then
              LastCell.View = GridForm.ViewBianco
            End If
            LastCell = CType(.Griglia(i, 1), SourceGrid.Cells.Cell)
            LastCell.View = GridForm.SelView

            .Griglia.Refresh()
          End If

          Exit Sub
        End If
      Next i
      Current = 0
      MsgBox(LM.T("La ricerca è arrivata all'ultima riga"), MsgBoxStyle.Information)
    End With
  End Sub

  ''' <summary>
  ''' Replaces every occurrence within the matched cell, starting at position 1 with no count limit.
  ''' </summary>
  Private Sub Sostituisci()
    If Current > 0 Then
      With FrmElencoSocieta.Griglia
        If chkMaiuscoleMinuscole.Checked = True Then
          GridForm.Griglia(Current, 1).Value = Replace(GridForm.Griglia(Current, 1).Value, txtTrova.Text, txtSostituisci.Text, 1, -1, CompareMethod.Binary)
        Else
          GridForm.Griglia(Current, 1).Value = Replace(GridForm.Griglia(Current, 1).Value, txtTrova.Text, txtSostituisci.Text, 1, -1, CompareMethod.Text)
        End If
      End With
    End If
  End Sub
  Private Sub FrmTrovaSostituisci_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
    LM.Translate(Me, Me.ToolTip1)

    Current = 0
  End Sub

  Private Sub FrmTrovaSostituisci_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    If Not LastCell Is Nothing Then
      LastCell.View = GridForm.ViewBianco
      GridForm.Refresh()
    End If
    GridForm = Nothing
  End Sub
End Class
