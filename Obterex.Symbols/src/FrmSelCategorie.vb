' Dialog for choosing one category from the document's classes. The constructor stores the
' document, Load fills the combo and selects the first entry, and OK or Cancel leaves the choice
' in Categoria for the caller to read afterwards.
Imports Obterex.Engine.Dati

Friend Class FrmSelCategorie
    Public Categoria As DatiCategoriaLista
    Public Doc As frmDocument
    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Categoria = Nothing
    End Sub
    Private Sub CmdOk_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdOk.Click
        ' With an empty list SelectedItem is Nothing, so Categoria stays Nothing, just as after a
        ' cancel.
        Categoria = CType(CmbCategorie.SelectedItem, DatiCategoriaLista)
    End Sub
    Private Sub FrmSelCategorie_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each s As DatiCategoriaLista In Doc.File.Classes
            CmbCategorie.Items.Add(s)
        Next
        If CmbCategorie.Items.Count > 0 Then CmbCategorie.SelectedIndex = 0
    End Sub
    Public Sub New(ByVal doc As frmDocument)
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Doc has to be set here because Load reads Doc.File.Classes.
        Me.Doc = doc
    End Sub
End Class
