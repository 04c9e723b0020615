Public Class FrmCheckMsgBox

    Public ReadOnly Property NonMostrare() As Boolean
        Get
            ' Returns False instead of throwing if the checkbox was never created.
            If chkNonMostrare Is Nothing Then
                Return False
            Else
                Return chkNonMostrare.Checked
            End If
        End Get
    End Property

    ''' <summary>
    ''' The message goes through LM.T before display. Button1 carries DialogResult OK, so ShowDialog
    ''' returns OK.
    ''' </summary>
    Public Sub New(text As String)


        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        lblMessaggio.Text = LM.T(text)
    End Sub

    Private Sub FrmCheckMsgBox_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
