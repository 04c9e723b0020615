''' <summary>
''' A small tool window that sends three numeric values from its up-down controls to whichever grid
''' form it was built with. The first constructor binds a FrmGriglie. The second binds a
''' FrmImpostazioniGriglie and enables the three apply buttons according to its two flags. Each
''' button passes its up-down value, rounded to Integer by CInt, to ImpostaDati under a fixed code:
''' 4 for UDSpazi, 5 for UDSpaziFine and 6 for UDIntervalli. Every bound form that is not Nothing
''' receives the call. Unless EnableClose is set True before closing, the close is cancelled and the
''' window only hidden, so the same instance and its values can be shown again.
''' </summary>
Public Class FrmImpostazioniRapide

    Public EnableClose As Boolean = False

    Private Form As FrmGriglie = Nothing
    Private Form2 As FrmImpostazioniGriglie = Nothing

    Friend Sub New(ByVal frm As FrmGriglie)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Form = frm
    End Sub


    Friend Sub New(ByVal frm As FrmImpostazioniGriglie, ByVal spazi As Boolean, ByVal intervallo As Boolean)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        Me.Form2 = frm
        cmdImpostaSpazi.Enabled = spazi
        cmdImpostaSpaziFine.Enabled = spazi
        cmdImpostaIntervalli.Enabled = intervallo
    End Sub

    Private Sub cmdChiudi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChiudi.Click
        Me.Close()
    End Sub

    Private Sub cmdImpostaSpazi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostaSpazi.Click
        If Me.Form IsNot Nothing Then Me.Form.ImpostaDati(4, CInt(Me.UDSpazi.Value))
        If Me.Form2 IsNot Nothing Then Me.Form2.ImpostaDati(4, CInt(Me.UDSpazi.Value))
    End Sub

    Private Sub cmdImpostaIntervalli_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostaIntervalli.Click
        If Me.Form IsNot Nothing Then Me.Form.ImpostaDati(6, CInt(Me.UDIntervalli.Value))
        If Me.Form2 IsNot Nothing Then Me.Form2.ImpostaDati(6, CInt(Me.UDIntervalli.Value))
    End Sub
    Private Sub cmdImpostaSpaziFine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdImpostaSpaziFine.Click
        If Me.Form IsNot Nothing Then Me.Form.ImpostaDati(5, CInt(Me.UDSpaziFine.Value))
        If Me.Form2 IsNot Nothing Then Me.Form2.ImpostaDati(5, CInt(Me.UDSpaziFine.Value))
    End Sub

    Private Sub FrmImpostazioniRapide_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not Me.EnableClose Then
            e.Cancel = True
            Me.Hide()
        End If

    End Sub

    Private Sub FrmImpostazioniRapide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LM.Translate(Me)
    End Sub
End Class
