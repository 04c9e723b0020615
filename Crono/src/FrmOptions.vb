''' <summary>
''' Chooses the character that, typed in the barcode box, takes a split.
''' </summary>
Public Class FrmOptions

    Public CharSplit As Char

    Public Sub New(carattere As Char)
        InitializeComponent()
        CharSplit = carattere
    End Sub

    Private Sub FrmOptions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtCarattere.Text = CharSplit
        LM.Translate(Me)
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If txtCarattere.Text.Length <> 1 Then
            MessageBox.Show(LM.T("Inserire un carattere."), Text, MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        CharSplit = txtCarattere.Text(0)
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

End Class
