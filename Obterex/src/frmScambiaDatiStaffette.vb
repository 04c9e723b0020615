''' <summary>
''' Edits four boolean options kept on FrmStaffette. Loading copies each current value into its
''' checkbox, and every checkbox change writes its state straight back. There is no separate save
''' step, so changes take effect as soon as a box is toggled.
''' </summary>
Public Class frmScambiaDatiStaffette

    Private Sub frmScambiaDatiStaffette_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        ' Setting Checked here raises the CheckedChanged handlers below whenever the value
        ' differs, and they write the same value straight back to FrmStaffette.
        chkPartenza.Checked = FrmStaffette.SpostaPartenza
        chkPercorso.Checked = FrmStaffette.SpostaPercorso
        chkPettorale.Checked = FrmStaffette.SpostaPettorale
        chkCalleRo.Checked = FrmStaffette.SpostaCallero
    End Sub

    Private Sub chkPettorale_CheckedChanged(sender As Object, e As EventArgs) Handles chkPettorale.CheckedChanged
        FrmStaffette.SpostaPettorale = chkPettorale.Checked
    End Sub

    Private Sub chkPercorso_CheckedChanged(sender As Object, e As EventArgs) Handles chkPercorso.CheckedChanged
        FrmStaffette.SpostaPercorso = chkPercorso.Checked
    End Sub

    Private Sub chkCalleRo_CheckedChanged(sender As Object, e As EventArgs) Handles chkCalleRo.CheckedChanged
        FrmStaffette.SpostaCallero = chkCalleRo.Checked
    End Sub

    Private Sub chkPartenza_CheckedChanged(sender As Object, e As EventArgs) Handles chkPartenza.CheckedChanged
        FrmStaffette.SpostaPartenza = chkPartenza.Checked
    End Sub
End Class
