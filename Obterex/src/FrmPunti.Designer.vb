Partial Class FrmPunti
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        ' Chiamata richiesta da Progettazione Windows Form.
        InitializeComponent()
    End Sub

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents ChkTempoLimite As System.Windows.Forms.CheckBox
    Public WithEvents TxtPenalita As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents LblPenalita As System.Windows.Forms.Label
    Public WithEvents CartellaLimite As System.Windows.Forms.GroupBox
    Public WithEvents _ChkObbligatorio_30 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_29 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_28 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_27 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_26 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_25 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_24 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_23 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_22 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_21 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_20 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_19 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_18 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_17 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_16 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_15 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_14 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_13 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_12 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_11 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_10 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_9 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_8 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_7 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_6 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_5 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_4 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_3 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_2 As System.Windows.Forms.CheckBox
    Public WithEvents _ChkObbligatorio_1 As System.Windows.Forms.CheckBox
    Public WithEvents _TxtPunteggio_30 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_29 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_28 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_27 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_26 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_25 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_24 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_23 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_22 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_21 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_20 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_19 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_18 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_17 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_16 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_15 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_14 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_13 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_12 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_11 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_10 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_9 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_8 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_7 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_6 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_5 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_4 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_3 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_2 As System.Windows.Forms.TextBox
    Public WithEvents _TxtPunteggio_1 As System.Windows.Forms.TextBox
    Public WithEvents CmdSalva As System.Windows.Forms.Button
    Public WithEvents CmdMancanti As System.Windows.Forms.Button
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
End Class
