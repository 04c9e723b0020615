''' <summary>
''' Dialog for choosing a print order and whether to group by category; once it closes with OK, the
''' caller reads Ordine and RagruppaCategoria.
''' </summary>
Public Class FrmOrdineStampa
    Public Ordine As TipoOrdine
    Public RagruppaCategoria As Boolean = True

    Public Sub New()
        Me.New(False)
    End Sub

    Public Sub New(ByVal mostraRaggruppaCategoria As Boolean)
        MyBase.New

        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()

        ' Aggiungere le eventuali istruzioni di inizializzazione dopo la chiamata a InitializeComponent().
        Me.chkRagruppaPerCategoria.Visible = mostraRaggruppaCategoria
        ' The box starts checked even when hidden, so RagruppaCategoria stays True when grouping
        ' isn't offered.
        Me.chkRagruppaPerCategoria.Checked = True

    End Sub

    Private Sub cmdStampa_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdStampa.Click
        ' If no option is checked, Ordine keeps its previous value.
        If Me.optNome.Checked Then
            Ordine = TipoOrdine.Nome
        ElseIf Me.optPettorale.Checked Then
            Ordine = TipoOrdine.Pettorale
        ElseIf Me.optCalleRo.Checked Then
            Ordine = TipoOrdine.Callero
        End If
        RagruppaCategoria = Me.chkRagruppaPerCategoria.Checked
        ' Setting DialogResult closes a dialog shown modally.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub FrmOrdineStampa_Load(sender As Object, e As EventArgs) Handles Me.Load
        Module1.LM.Translate(Me)
    End Sub
End Class
