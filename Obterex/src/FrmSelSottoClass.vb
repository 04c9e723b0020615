Imports Obterex.Engine.Dati
Imports Obterex.Engine.Managers

''' <summary>
''' Picks the sub-rankings to print or export. Selezionate is shared, so the callers read the
''' selection through the type after OK.
''' </summary>
Public Class FrmSelSottoClass

    Public Shared Selezionate As New List(Of DatiSottoclassifica)

    Private Sub FrmSelSottoClass_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LM.Translate(Me)
        For Each sc As DatiSottoclassifica In Elenchi.Instance.SottoClassifiche
            lstSottoClassifiche.Items.Add(sc)
        Next
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        Dim scs As New List(Of DatiSottoclassifica)
        For Each sc As DatiSottoclassifica In lstSottoClassifiche.CheckedItems
            scs.Add(sc)
        Next
        ' With nothing ticked the dialog stays open for another try.
        If scs.Count = 0 Then
            MessageBox.Show(LM.T("Selezionare le sottoclassifiche."), "", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Return
        End If
        Selezionate = scs
        DialogResult = DialogResult.OK
    End Sub

End Class
