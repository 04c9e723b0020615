''' <summary>
''' Collects barcodes typed into txtBarcode into ListBox1, one entry per Enter press, then turns
''' them into positive integers and passes them to any listener of CercaPettorali. ListBox1 is the
''' only state, shared by the key handler, the clear button and the load button.
''' </summary>
Public Class FrmCaricaBarcode
    Public Event CercaPettorali(ByVal list As List(Of Integer))

    Private Sub cmdCancella_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancella.Click
        ListBox1.Items.Clear()
    End Sub

    Private Sub cmdCarica_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCarica.Click
        Dim list As New List(Of Integer)
        For Each s As String In ListBox1.Items
            ' Entries whose converted value is not above zero are skipped, so the event can
            ' receive an empty list; duplicates pass through unchanged.
            Dim n As Integer = Evnovo.Utils.Instance.ConvertTo(s, -1)
            If n > 0 Then
                list.Add(n)
            End If
        Next
        RaiseEvent CercaPettorali(list)
    End Sub

    Private Sub FrmCaricaBarcode_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        Me.txtBarcode.Focus()
    End Sub

    Private Sub FrmCaricaBarcode_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBarcode.KeyDown
        If e.KeyCode = Keys.Enter Then
            If Not String.IsNullOrEmpty(txtBarcode.Text) Then
                ' Empty input is ignored, and the box is cleared so the next scan starts fresh.
                ListBox1.Items.Add(txtBarcode.Text)
                txtBarcode.Text = ""
            End If
        End If
    End Sub
End Class
