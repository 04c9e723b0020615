''' <summary>
''' Dialog that lists the configured servers, preselecting the first one. On OK, it normalizes the
''' typed or chosen text through CheckWebServerAddress and shows the result back in the combo. It
''' then stores that result in SelectedFile and closes with DialogResult.OK.
''' </summary>
Public Class FrmApriFileWeb
    Public SelectedFile As String

    Private Sub FrmApriFileWeb_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)

        cmbWeb.Items.Clear()
        For Each s In MyEngine.Instance.Opzioni.ElencoServer
            cmbWeb.Items.Add(s)
        Next

        If cmbWeb.Items.Count > 0 Then
            cmbWeb.SelectedIndex = 0
        End If
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        cmbWeb.Text = Helpers.Instance.CheckWebServerAddress(cmbWeb.Text)
        SelectedFile = cmbWeb.Text
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub FrmApriFileWeb_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles Me.HelpRequested

    End Sub
End Class
