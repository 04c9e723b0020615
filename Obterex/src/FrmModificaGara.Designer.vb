<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModificaGara
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtDescrizione = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtSocieta = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtLuogo = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtDataGara = New System.Windows.Forms.DateTimePicker()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbTipoGara = New System.Windows.Forms.ComboBox()
        Me.chkOneManRelay = New System.Windows.Forms.CheckBox()
        Me.chkScoreTeam = New System.Windows.Forms.CheckBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtPartenza = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTempoMassimo = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbTipoGriglia = New System.Windows.Forms.ComboBox()
        Me.cmdPunzonatura = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(12, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(110, 17)
        Me.Label1.Text = "Descrizione"
        '
        'TxtDescrizione
        '
        Me.TxtDescrizione.Location = New System.Drawing.Point(128, 12)
        Me.TxtDescrizione.Name = "TxtDescrizione"
        Me.TxtDescrizione.Size = New System.Drawing.Size(240, 20)
        Me.TxtDescrizione.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(12, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(110, 17)
        Me.Label2.Text = "Società"
        '
        'txtSocieta
        '
        Me.txtSocieta.Location = New System.Drawing.Point(128, 38)
        Me.txtSocieta.Name = "txtSocieta"
        Me.txtSocieta.Size = New System.Drawing.Size(240, 20)
        Me.txtSocieta.TabIndex = 1
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(12, 67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 17)
        Me.Label3.Text = "Luogo"
        '
        'txtLuogo
        '
        Me.txtLuogo.Location = New System.Drawing.Point(128, 64)
        Me.txtLuogo.Name = "txtLuogo"
        Me.txtLuogo.Size = New System.Drawing.Size(240, 20)
        Me.txtLuogo.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(12, 93)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(110, 17)
        Me.Label4.Text = "Data"
        '
        'txtDataGara
        '
        Me.txtDataGara.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.txtDataGara.Location = New System.Drawing.Point(128, 90)
        Me.txtDataGara.Name = "txtDataGara"
        Me.txtDataGara.Size = New System.Drawing.Size(110, 20)
        Me.txtDataGara.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(12, 119)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(110, 17)
        Me.Label5.Text = "Tipo Gara"
        '
        'cmbTipoGara
        '
        Me.cmbTipoGara.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoGara.Location = New System.Drawing.Point(128, 116)
        Me.cmbTipoGara.Name = "cmbTipoGara"
        Me.cmbTipoGara.Size = New System.Drawing.Size(140, 21)
        Me.cmbTipoGara.TabIndex = 4
        '
        'chkOneManRelay
        '
        Me.chkOneManRelay.Location = New System.Drawing.Point(128, 143)
        Me.chkOneManRelay.Name = "chkOneManRelay"
        Me.chkOneManRelay.Size = New System.Drawing.Size(200, 20)
        Me.chkOneManRelay.TabIndex = 5
        Me.chkOneManRelay.Text = "One man relay"
        '
        'chkScoreTeam
        '
        Me.chkScoreTeam.Location = New System.Drawing.Point(276, 116)
        Me.chkScoreTeam.Name = "chkScoreTeam"
        Me.chkScoreTeam.Size = New System.Drawing.Size(92, 20)
        Me.chkScoreTeam.TabIndex = 12
        Me.chkScoreTeam.Text = "Score Team"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(12, 172)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(110, 17)
        Me.Label6.Text = "Ora Partenza"
        '
        'txtPartenza
        '
        Me.txtPartenza.Location = New System.Drawing.Point(128, 169)
        Me.txtPartenza.Name = "txtPartenza"
        Me.txtPartenza.Size = New System.Drawing.Size(80, 20)
        Me.txtPartenza.TabIndex = 6
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(12, 198)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(110, 17)
        Me.Label7.Text = "Tempo Massimo"
        '
        'txtTempoMassimo
        '
        Me.txtTempoMassimo.Location = New System.Drawing.Point(128, 195)
        Me.txtTempoMassimo.Name = "txtTempoMassimo"
        Me.txtTempoMassimo.Size = New System.Drawing.Size(80, 20)
        Me.txtTempoMassimo.TabIndex = 7
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(12, 224)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(110, 17)
        Me.Label8.Text = "Tipo Griglia"
        '
        'cmbTipoGriglia
        '
        Me.cmbTipoGriglia.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoGriglia.Location = New System.Drawing.Point(128, 221)
        Me.cmbTipoGriglia.Name = "cmbTipoGriglia"
        Me.cmbTipoGriglia.Size = New System.Drawing.Size(140, 21)
        Me.cmbTipoGriglia.TabIndex = 8
        '
        'cmdPunzonatura
        '
        Me.cmdPunzonatura.Location = New System.Drawing.Point(128, 248)
        Me.cmdPunzonatura.Name = "cmdPunzonatura"
        Me.cmdPunzonatura.Size = New System.Drawing.Size(140, 25)
        Me.cmdPunzonatura.TabIndex = 9
        Me.cmdPunzonatura.Text = "Punzonatura..."
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(212, 288)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 10
        Me.cmdOk.Text = "Ok"
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnulla.Location = New System.Drawing.Point(293, 288)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.CmdAnnulla.TabIndex = 11
        Me.CmdAnnulla.Text = "Annulla"
        '
        'FrmModificaGara
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdAnnulla
        Me.ClientSize = New System.Drawing.Size(380, 325)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label1, Me.TxtDescrizione, Me.Label2, Me.txtSocieta, Me.Label3, Me.txtLuogo, Me.Label4, Me.txtDataGara, Me.Label5, Me.cmbTipoGara, Me.chkOneManRelay, Me.chkScoreTeam, Me.Label6, Me.txtPartenza, Me.Label7, Me.txtTempoMassimo, Me.Label8, Me.cmbTipoGriglia, Me.cmdPunzonatura, Me.cmdOk, Me.CmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModificaGara"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Informazioni Gara"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDescrizione As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtSocieta As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtLuogo As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtDataGara As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoGara As System.Windows.Forms.ComboBox
    Friend WithEvents chkOneManRelay As System.Windows.Forms.CheckBox
    Friend WithEvents chkScoreTeam As System.Windows.Forms.CheckBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPartenza As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtTempoMassimo As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cmbTipoGriglia As System.Windows.Forms.ComboBox
    Friend WithEvents cmdPunzonatura As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents CmdAnnulla As System.Windows.Forms.Button
End Class
