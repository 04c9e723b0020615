Imports Obterex.Engine.Dati

''' <summary>
''' The bibs the race hands out (Da to A) and those it must skip (not available), typed or imported
''' from a text file (frmImportNumbers). Ok writes them back.
''' </summary>
Public Class FrmPettoraliND

    Private ND As New List(Of Integer)

    Private ReadOnly Property Gara As DatiGara
        Get
            Return MyEngine.Instance.Gara
        End Get
    End Property

    Private Sub FrmPettoraliND_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        txtDa.Text = Gara.PettoraliDa.ToString()
        txtA.Text = Gara.PettoraliA.ToString()
        ND.AddRange(Gara.PettoraliND)
        Mostra()
    End Sub

    Private Sub Mostra()
        ND.Sort()
        lstND.Items.Clear()
        For Each p As Integer In ND
            lstND.Items.Add(p)
        Next
    End Sub

    Private Sub Aggiungi(p As Integer)
        If p > 0 AndAlso Not ND.Contains(p) Then ND.Add(p)
    End Sub

    Private Sub cmdAggiungi_Click(sender As Object, e As EventArgs) Handles cmdAggiungi.Click
        Dim p As Integer
        If Not Integer.TryParse(txtPettorale.Text.Trim, p) OrElse p <= 0 Then
            MessageBox.Show(LM.T("Pettorale non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Aggiungi(p)
        txtPettorale.Text = ""
        Mostra()
    End Sub

    Private Sub cmdElimina_Click(sender As Object, e As EventArgs) Handles cmdElimina.Click
        For Each p As Integer In lstND.SelectedItems
            ND.Remove(p)
        Next
        Mostra()
    End Sub

    Private Sub cmdImporta_Click(sender As Object, e As EventArgs) Handles cmdImporta.Click
        Dim f As New frmImportNumbers
        If f.ShowDialog() <> DialogResult.OK Then Exit Sub
        For Each p As Integer In f.ListNumbers
            Aggiungi(p)
        Next
        Mostra()
    End Sub

    ''' <summary>
    ''' The range must be two positive numbers, Da not above A.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim da, a As Integer
        If Not Integer.TryParse(txtDa.Text.Trim, da) OrElse Not Integer.TryParse(txtA.Text.Trim, a) OrElse da <= 0 OrElse a < da Then
            MessageBox.Show(LM.T("Intervallo pettorali non valido."), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        Gara.PettoraliDa = da
        Gara.PettoraliA = a
        Gara.PettoraliND.Clear()
        Gara.PettoraliND.AddRange(ND)
        frmMain.Instance.ModificaFile()
        DialogResult = DialogResult.OK
    End Sub

End Class
