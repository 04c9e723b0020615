''' <summary>
''' Crono's log window: a coloured line for each event, saved as RTF beside the race file.
''' </summary>
Public Class FrmLog

    Public Sub ResetLog()
        Log.Clear()
    End Sub

    ''' <summary>
    ''' Appends msg in the colour given, followed by a new line or else, with usatab, by a tab.
    ''' </summary>
    Public Sub AddLog(msg As String, color As Color, Optional newLine As Boolean = True, Optional usatab As Boolean = False)
        Log.SelectionStart = Log.TextLength
        Log.SelectionColor = color
        If newLine Then
            msg &= vbNewLine
        ElseIf usatab Then
            msg &= vbTab
        End If
        Log.SelectedText = msg
        Log.ScrollToCaret()
    End Sub

    Public Sub SalvaLog(percorso As String)
        Log.SaveFile(percorso, RichTextBoxStreamType.RichText)
    End Sub

    ''' <summary>
    ''' Closing by the user only hides the window: the log goes on being written.
    ''' </summary>
    Private Sub FrmLog_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If e.CloseReason = CloseReason.UserClosing Then
            e.Cancel = True
            Hide()
        End If
    End Sub

End Class
