<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAlertTimes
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
        Me.grpModo = New System.Windows.Forms.GroupBox()
        Me.optDisabilitato = New System.Windows.Forms.RadioButton()
        Me.optAutomatico = New System.Windows.Forms.RadioButton()
        Me.udPercentuale = New System.Windows.Forms.NumericUpDown()
        Me.lblPercentuale = New System.Windows.Forms.Label()
        Me.optManuale = New System.Windows.Forms.RadioButton()
        Me.optFisso = New System.Windows.Forms.RadioButton()
        Me.txtFisso = New System.Windows.Forms.TextBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.pnlPercorso = New System.Windows.Forms.Panel()
        Me.lstTempi = New System.Windows.Forms.ListBox()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.txtTempo = New System.Windows.Forms.TextBox()
        Me.cmdImposta = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.grpModo.SuspendLayout()
        Me.pnlPercorso.SuspendLayout()
        Me.SuspendLayout()
        '
        'grpModo
        '
        Me.grpModo.Controls.AddRange(New System.Windows.Forms.Control() {Me.optDisabilitato, Me.optAutomatico, Me.udPercentuale, Me.lblPercentuale, Me.optManuale, Me.optFisso, Me.txtFisso})
        Me.grpModo.Location = New System.Drawing.Point(12, 12)
        Me.grpModo.Name = "grpModo"
        Me.grpModo.Size = New System.Drawing.Size(596, 72)
        Me.grpModo.TabIndex = 0
        Me.grpModo.Text = "Modalità"
        '
        'optDisabilitato
        '
        Me.optDisabilitato.Location = New System.Drawing.Point(10, 20)
        Me.optDisabilitato.Name = "optDisabilitato"
        Me.optDisabilitato.Size = New System.Drawing.Size(110, 20)
        Me.optDisabilitato.TabIndex = 1
        Me.optDisabilitato.Text = "Disabilitato"
        '
        'optAutomatico
        '
        Me.optAutomatico.Location = New System.Drawing.Point(125, 20)
        Me.optAutomatico.Name = "optAutomatico"
        Me.optAutomatico.Size = New System.Drawing.Size(110, 20)
        Me.optAutomatico.TabIndex = 2
        Me.optAutomatico.Text = "Automatico"
        '
        'udPercentuale
        '
        Me.udPercentuale.Minimum = -50
        Me.udPercentuale.Maximum = 500
        Me.udPercentuale.Location = New System.Drawing.Point(240, 20)
        Me.udPercentuale.Name = "udPercentuale"
        Me.udPercentuale.Size = New System.Drawing.Size(55, 20)
        Me.udPercentuale.TabIndex = 3
        '
        'lblPercentuale
        '
        Me.lblPercentuale.Location = New System.Drawing.Point(300, 22)
        Me.lblPercentuale.Name = "lblPercentuale"
        Me.lblPercentuale.Size = New System.Drawing.Size(60, 16)
        Me.lblPercentuale.Text = "%"
        '
        'optManuale
        '
        Me.optManuale.Location = New System.Drawing.Point(10, 44)
        Me.optManuale.Name = "optManuale"
        Me.optManuale.Size = New System.Drawing.Size(110, 20)
        Me.optManuale.TabIndex = 4
        Me.optManuale.Text = "Manuale"
        '
        'optFisso
        '
        Me.optFisso.Location = New System.Drawing.Point(125, 44)
        Me.optFisso.Name = "optFisso"
        Me.optFisso.Size = New System.Drawing.Size(110, 20)
        Me.optFisso.TabIndex = 5
        Me.optFisso.Text = "Fisso"
        '
        'txtFisso
        '
        Me.txtFisso.Location = New System.Drawing.Point(240, 44)
        Me.txtFisso.Name = "txtFisso"
        Me.txtFisso.Size = New System.Drawing.Size(80, 20)
        Me.txtFisso.TabIndex = 6
        '
        'lblCategoria
        '
        Me.lblCategoria.Location = New System.Drawing.Point(12, 95)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(65, 16)
        Me.lblCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(80, 92)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(180, 21)
        Me.cmbCategoria.TabIndex = 7
        '
        'pnlPercorso
        '
        Me.pnlPercorso.AutoScroll = True
        Me.pnlPercorso.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlPercorso.Location = New System.Drawing.Point(12, 120)
        Me.pnlPercorso.Name = "pnlPercorso"
        Me.pnlPercorso.Size = New System.Drawing.Size(596, 70)
        Me.pnlPercorso.TabIndex = 8
        '
        'lstTempi
        '
        Me.lstTempi.Location = New System.Drawing.Point(12, 198)
        Me.lstTempi.Name = "lstTempi"
        Me.lstTempi.Size = New System.Drawing.Size(300, 190)
        Me.lstTempi.TabIndex = 9
        '
        'lblTempo
        '
        Me.lblTempo.Location = New System.Drawing.Point(322, 200)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(110, 16)
        Me.lblTempo.Text = "Tempo (hh:mm:ss)"
        '
        'txtTempo
        '
        Me.txtTempo.Location = New System.Drawing.Point(322, 218)
        Me.txtTempo.Name = "txtTempo"
        Me.txtTempo.Size = New System.Drawing.Size(90, 20)
        Me.txtTempo.TabIndex = 10
        '
        'cmdImposta
        '
        Me.cmdImposta.Location = New System.Drawing.Point(418, 216)
        Me.cmdImposta.Name = "cmdImposta"
        Me.cmdImposta.Size = New System.Drawing.Size(90, 25)
        Me.cmdImposta.TabIndex = 11
        Me.cmdImposta.Text = "Imposta"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(452, 396)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 12
        Me.cmdOk.Text = "Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(533, 396)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 13
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmAlertTimes
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(620, 430)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.grpModo, Me.lblCategoria, Me.cmbCategoria, Me.pnlPercorso, Me.lstTempi, Me.lblTempo, Me.txtTempo, Me.cmdImposta, Me.cmdOk, Me.cmdAnnulla})
        Me.Name = "FrmAlertTimes"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Tempi di Allarme Punti Radio"
        Me.grpModo.ResumeLayout(False)
        Me.pnlPercorso.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents grpModo As System.Windows.Forms.GroupBox
    Friend WithEvents optDisabilitato As System.Windows.Forms.RadioButton
    Friend WithEvents optAutomatico As System.Windows.Forms.RadioButton
    Friend WithEvents udPercentuale As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPercentuale As System.Windows.Forms.Label
    Friend WithEvents optManuale As System.Windows.Forms.RadioButton
    Friend WithEvents optFisso As System.Windows.Forms.RadioButton
    Friend WithEvents txtFisso As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents pnlPercorso As System.Windows.Forms.Panel
    Friend WithEvents lstTempi As System.Windows.Forms.ListBox
    Friend WithEvents lblTempo As System.Windows.Forms.Label
    Friend WithEvents txtTempo As System.Windows.Forms.TextBox
    Friend WithEvents cmdImposta As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
