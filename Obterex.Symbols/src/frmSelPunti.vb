' Dialog that lists the points of the given document's file, storing a double-clicked point in
' Punto and closing with OK. Load reads Doc, so the constructor taking a frmDocument is needed.
Imports Obterex.Engine.Dati
Friend Class frmSelPunti
    Public Punto As DatiPunto = Nothing
    Private Doc As frmDocument

    Public Sub New()
        InitializeComponent()
    End Sub

    Public Sub New(ByVal frm As frmDocument)
        InitializeComponent()
        Doc = frm
    End Sub
    Private Sub CmdAnnulla_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles CmdAnnulla.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub frmSelPunti_Load(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each P As DatiPunto In Doc.File.Points
            LstPunti.Items.Add(P)
        Next P
    End Sub

    Private Sub LstPunti_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles LstPunti.DoubleClick
        ' With nothing selected, TryCast yields Nothing, so callers may receive OK with Punto
        ' still Nothing.
        Punto = TryCast(LstPunti.SelectedItem, DatiPunto)
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

End Class
