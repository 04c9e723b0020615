''' <summary>
''' Preview of a description sheet drawn by LDImage (course editor › Anteprima).
''' </summary>
Friend Class FrmAnteprima

    Public Sub New(img As Drawing.Bitmap)
        InitializeComponent()
        picAnteprima.Image = img
    End Sub

    Private Sub FrmAnteprima_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub

    Private Sub FrmAnteprima_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        picAnteprima.Image.Dispose()
    End Sub

End Class
