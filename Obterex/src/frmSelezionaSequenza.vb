' Modal picker for a list of timing records. The caller passes the list and reads SelectIndex
' after an OK result. Rows are added in list order, so the index maps directly back into the
' caller's list.
Imports Obterex.Engine.Dati
Public Class frmSelezionaSequenza
    Dim Lista As List(Of DatiSITempi)
    ''' <summary>
    ''' Stays -1 unless OK is pressed with a row selected.
    ''' </summary>
    Public SelectIndex As Integer = -1
    Public Sub New(list As List(Of DatiSITempi))
        InitializeComponent()
        Me.Lista = list
    End Sub

    Private Sub frmSelezionaSequenza_Load(sender As Object, e As EventArgs) Handles Me.Load
        LM.Translate(Me)
        For Each sit As DatiSITempi In Lista
            ' Records without Extra show only the read time. The others append the surname and
            ' first name.
            If sit.Extra Is Nothing Then
                ListBox1.Items.Add(String.Format("{0:G}", sit.TempoLettura))
            Else
                ListBox1.Items.Add(String.Format("{0:G}  {1} {2}", sit.TempoLettura, sit.Extra.Cognome, sit.Extra.Nome))
            End If
        Next
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If ListBox1.SelectedIndex < 0 Then
            MessageBox.Show(LM.T("Selezionare una sequenza"), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return
        End If
        SelectIndex = ListBox1.SelectedIndex
        ' Setting DialogResult closes the modal dialog with OK.
        DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
