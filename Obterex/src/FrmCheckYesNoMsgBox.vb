''' <summary>
''' Shows a message given to the constructor, and lets the caller read whether the check box is
''' ticked after the form closes; the property returns False if the check box is not created.
''' </summary>
Public Class FrmCheckYesNoMsgBox

    Public ReadOnly Property NonMostrare() As Boolean
        Get
            If chkNonMostrare Is Nothing Then Return False


            Return chkNonMostrare.Checked
        End Get
    End Property

    Public Sub New(ByVal text As String)
        InitializeComponent()
        lblMessaggio.Text = LM.T(text)
    End Sub

    Private Sub FrmCheckYesNoMsgBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
