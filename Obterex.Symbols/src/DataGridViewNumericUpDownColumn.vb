Namespace Global.System.Windows.Forms

    ''' <summary>
    ''' Grid column of whole numbers edited with a NumericUpDown (FrmStampa › copies per category).
    ''' </summary>
    Public Class DataGridViewNumericUpDownColumn
        Inherits DataGridViewColumn

        Public Sub New()
            MyBase.New(New DataGridViewNumericUpDownCell())
        End Sub

    End Class

    Public Class DataGridViewNumericUpDownCell
        Inherits DataGridViewTextBoxCell

        Public Overrides ReadOnly Property EditType As Type
            Get
                Return GetType(NumericUpDownEditingControl)
            End Get
        End Property

        Public Overrides ReadOnly Property ValueType As Type
            Get
                Return GetType(Integer)
            End Get
        End Property

        Public Overrides Sub InitializeEditingControl(rowIndex As Integer, initialFormattedValue As Object, dataGridViewCellStyle As DataGridViewCellStyle)
            ' Mono's DataGridViewTextBoxCell sets its own TextBox as the grid's editing control, where
            ' .NET's hosts the EditType one; what Mono's DataGridViewCell does here is only a check.
            If Type.GetType("Mono.Runtime") Is Nothing Then MyBase.InitializeEditingControl(rowIndex, initialFormattedValue, dataGridViewCellStyle)
            Dim ctl = CType(DataGridView.EditingControl, NumericUpDownEditingControl)
            ctl.Value = Math.Max(ctl.Minimum, Math.Min(ctl.Maximum, CDec(Val(initialFormattedValue))))
        End Sub

    End Class

    Friend Class NumericUpDownEditingControl
        Inherits NumericUpDown
        Implements IDataGridViewEditingControl

        Public Sub New()
            Maximum = 999
        End Sub

        Public Property EditingControlDataGridView As DataGridView Implements IDataGridViewEditingControl.EditingControlDataGridView
        Public Property EditingControlRowIndex As Integer Implements IDataGridViewEditingControl.EditingControlRowIndex
        Public Property EditingControlValueChanged As Boolean Implements IDataGridViewEditingControl.EditingControlValueChanged

        Public Property EditingControlFormattedValue As Object Implements IDataGridViewEditingControl.EditingControlFormattedValue
            Get
                Return CInt(Value).ToString()
            End Get
            Set(value As Object)
                Me.Value = CDec(Val(value))
            End Set
        End Property

        Public ReadOnly Property EditingPanelCursor As Cursor Implements IDataGridViewEditingControl.EditingPanelCursor
            Get
                Return Cursors.Default
            End Get
        End Property

        Public ReadOnly Property RepositionEditingControlOnValueChange As Boolean Implements IDataGridViewEditingControl.RepositionEditingControlOnValueChange
            Get
                Return False
            End Get
        End Property

        Public Sub ApplyCellStyleToEditingControl(dataGridViewCellStyle As DataGridViewCellStyle) Implements IDataGridViewEditingControl.ApplyCellStyleToEditingControl
            Font = dataGridViewCellStyle.Font
        End Sub

        Public Function EditingControlWantsInputKey(keyData As Keys, dataGridViewWantsInputKey As Boolean) As Boolean Implements IDataGridViewEditingControl.EditingControlWantsInputKey
            Select Case keyData And Keys.KeyCode
                Case Keys.Up, Keys.Down, Keys.Left, Keys.Right, Keys.Home, Keys.End
                    Return True
            End Select
            Return Not dataGridViewWantsInputKey
        End Function

        Public Function GetEditingControlFormattedValue(context As DataGridViewDataErrorContexts) As Object Implements IDataGridViewEditingControl.GetEditingControlFormattedValue
            Return EditingControlFormattedValue
        End Function

        Public Sub PrepareEditingControlForEdit(selectAll As Boolean) Implements IDataGridViewEditingControl.PrepareEditingControlForEdit
        End Sub

        Protected Overrides Sub OnValueChanged(e As EventArgs)
            MyBase.OnValueChanged(e)
            EditingControlValueChanged = True
            EditingControlDataGridView?.NotifyCurrentCellDirty(True)
        End Sub

    End Class

End Namespace
