<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPagamenti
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
        Me.lblSocieta = New System.Windows.Forms.Label()
        Me.cmbSocieta = New System.Windows.Forms.ComboBox()
        Me.clbAtleti = New System.Windows.Forms.CheckedListBox()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.cmdTuttiPagati = New System.Windows.Forms.Button()
        Me.cmdRicevuta = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblSocieta
        '
        Me.lblSocieta.Location = New System.Drawing.Point(12, 15)
        Me.lblSocieta.Name = "lblSocieta"
        Me.lblSocieta.Size = New System.Drawing.Size(60, 16)
        Me.lblSocieta.Text = "Società"
        '
        'cmbSocieta
        '
        Me.cmbSocieta.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbSocieta.Location = New System.Drawing.Point(75, 12)
        Me.cmbSocieta.Name = "cmbSocieta"
        Me.cmbSocieta.Size = New System.Drawing.Size(373, 21)
        Me.cmbSocieta.TabIndex = 0
        '
        'clbAtleti
        '
        Me.clbAtleti.CheckOnClick = True
        Me.clbAtleti.Location = New System.Drawing.Point(12, 42)
        Me.clbAtleti.Name = "clbAtleti"
        Me.clbAtleti.Size = New System.Drawing.Size(436, 290)
        Me.clbAtleti.TabIndex = 1
        '
        'lblTotale
        '
        Me.lblTotale.Location = New System.Drawing.Point(12, 340)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(436, 16)
        '
        'cmdTuttiPagati
        '
        Me.cmdTuttiPagati.Location = New System.Drawing.Point(12, 362)
        Me.cmdTuttiPagati.Name = "cmdTuttiPagati"
        Me.cmdTuttiPagati.Size = New System.Drawing.Size(140, 25)
        Me.cmdTuttiPagati.TabIndex = 2
        Me.cmdTuttiPagati.Text = "Tutti pagati"
        '
        'cmdRicevuta
        '
        Me.cmdRicevuta.Location = New System.Drawing.Point(160, 362)
        Me.cmdRicevuta.Name = "cmdRicevuta"
        Me.cmdRicevuta.Size = New System.Drawing.Size(140, 25)
        Me.cmdRicevuta.TabIndex = 3
        Me.cmdRicevuta.Text = "Stampa ricevuta..."
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(373, 395)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 4
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FrmPagamenti
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(460, 430)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblSocieta, Me.cmbSocieta, Me.clbAtleti, Me.lblTotale, Me.cmdTuttiPagati, Me.cmdRicevuta, Me.cmdChiudi})
        Me.Name = "FrmPagamenti"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gestione Pagamenti"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblSocieta As System.Windows.Forms.Label
    Friend WithEvents cmbSocieta As System.Windows.Forms.ComboBox
    Friend WithEvents clbAtleti As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents cmdTuttiPagati As System.Windows.Forms.Button
    Friend WithEvents cmdRicevuta As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
