' A SourceGrid cell editor that edits TimeSpan values through an Evnovo TimePicker. The base class
' gets the picker from CreateControl, and the Control property casts it back. When editing starts,
' the picker takes the cell's font. SetEditValue and GetEditedValue move values into and out of
' the picker, and ValueToDisplayString formats values for display.
Imports SourceGrid.Cells.Editors

<System.ComponentModel.ToolboxItem(False)> _
Public Class TimePickerEx
    Inherits EditorControlBase

    Public Sub New()
        ' Registers TimeSpan as the value type this editor handles.
        MyBase.New(GetType(TimeSpan))
    End Sub


    Protected Overrides Function CreateControl() As Control
        Return New Evnovo.Windows.TimePicker
    End Function

    Protected Overrides Sub OnChanged(e As EventArgs)
        MyBase.OnChanged(e)
    End Sub

    Public Shadows ReadOnly Property Control() As Evnovo.Windows.TimePicker
        Get
            Return DirectCast(MyBase.Control, Evnovo.Windows.TimePicker)
        End Get
    End Property

    Protected Overrides Sub OnStartingEdit(cellContext As SourceGrid.CellContext, editorControl As Control)
        MyBase.OnStartingEdit(cellContext, editorControl)
        Dim vk As Evnovo.Windows.TimePicker = DirectCast(editorControl, Evnovo.Windows.TimePicker)
        ' Copies the cell view's font so the picker text looks like the cell text.
        vk.Font = cellContext.Cell.View.Font
    End Sub

    Public Overrides Sub SetEditValue(editValue As Object)
        If TypeOf editValue Is TimeSpan Then
            Control.Value = CType(editValue, TimeSpan)
        Else
            ' A Nothing value is ignored and the picker keeps its current value; any other
            ' non-TimeSpan value throws.
            If editValue Is Nothing Then
                Return
            End If

            Throw New SourceGrid.SourceGridException("Invalid edit value, expected TimeSpan")
        End If
    End Sub

    Public Overrides Function GetEditedValue() As Object
        Return Control.Value
    End Function

    ''' <summary>
    ''' Left empty, so typed characters are not forwarded to the picker.
    ''' </summary>
    Protected Overrides Sub OnSendCharToEditor(key As Char)
    End Sub

    Public Overrides Function ValueToDisplayString(p_Value As Object) As String
        If p_Value IsNot Nothing AndAlso TypeOf p_Value Is TimeSpan Then
            Dim t As TimeSpan = CType(p_Value, TimeSpan)
            ' Only Hours is used, so days are dropped, and tenths come from integer division:
            ' 1:02:03.456 gives 456 \ 100 = 4, shown as "01:02:03.4".
            Return String.Format("{0:D2}:{1:D2}:{2:D2}.{3:D1}", t.Hours, t.Minutes, t.Seconds, t.Milliseconds \ 100)
        End If

        Return "---"
    End Function
End Class
