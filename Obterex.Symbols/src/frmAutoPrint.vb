Imports Obterex.Engine.Dati

''' <summary>
''' Utilità › Self Service Stampa: a runner picks the category and gets its description slip from
''' the thermal printer (LDStampa.StampaTermica), one slip for each press of Stampa.
''' </summary>
Friend Class frmAutoPrint

    Private Doc As frmDocument
    Private Stampante As New Printing.PrinterSettings

    Public Sub New(doc As frmDocument)
        InitializeComponent()
        Me.Doc = doc
    End Sub

    Private Sub frmAutoPrint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        lstCategorie.Items.AddRange(Doc.File.Classes.ToArray())
        lblStampante.Text = Stampante.PrinterName
    End Sub

    Private Sub cmdStampante_Click(sender As Object, e As EventArgs) Handles cmdStampante.Click
        Dim dlg As New PrintDialog With {.PrinterSettings = Stampante}
        If dlg.ShowDialog(Me) = DialogResult.OK Then lblStampante.Text = Stampante.PrinterName
    End Sub

    Private Sub cmdStampa_Click(sender As Object, e As EventArgs) Handles cmdStampa.Click, lstCategorie.DoubleClick
        Dim cat As DatiCategoriaLista = TryCast(lstCategorie.SelectedItem, DatiCategoriaLista)
        If cat Is Nothing Then Exit Sub
        Dim per As DatiPercorsoLista = Doc.File.GetPercorso(cat.Course)
        If per Is Nothing Then
            MessageBox.Show(LM.T("Percorso '{0}' non presente", cat.Course), "", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If
        LDStampa.Instance.StampaTermica(Doc.File, Stampante, Nothing, cat, per)
    End Sub

End Class
