Public Class frmFrazione
    ''' <summary>
    ''' Stays 0 when the dialog is cancelled, because only the Ok click sets it.
    ''' </summary>
    Public Frazione As Integer = 0
    Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Sub New(ByVal titolo As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        'Aggiungere qualsiasi codice di inizializzazione dopo la chiamata a InitializeComponent
        Text = LM.T(titolo)
        ' Replaces the designer default of 2; the parameterless constructor keeps 2 selected.
        opt01.Checked = True
    End Sub

    ''' <summary>
    ''' cmdOk returns DialogResult.OK, so the form closes after this sets Frazione.
    ''' </summary>
    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        If opt01.Checked = True Then
            Frazione = 1
        ElseIf opt02.Checked = True Then
            Frazione = 2
        ElseIf opt03.Checked = True Then
            Frazione = 3
        ElseIf opt04.Checked = True Then
            Frazione = 4
        ElseIf opt05.Checked = True Then
            Frazione = 5
        ElseIf opt06.Checked = True Then
            Frazione = 6
        ElseIf opt07.Checked = True Then
            Frazione = 7
        ElseIf opt08.Checked = True Then
            Frazione = 8
        ElseIf opt09.Checked = True Then
            Frazione = 9
        ElseIf opt10.Checked = True Then
            Frazione = 10
        End If
    End Sub

    Private Sub frmFrazione_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
    End Sub
End Class
