<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmIscrizioniSocieta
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
        Me.lblTitoloSocieta = New System.Windows.Forms.Label()
        Me.lblSocieta = New System.Windows.Forms.Label()
        Me.cmdSocieta = New System.Windows.Forms.Button()
        Me.lblAtleti = New System.Windows.Forms.Label()
        Me.clbAtleti = New System.Windows.Forms.CheckedListBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.chkNoleggio = New System.Windows.Forms.CheckBox()
        Me.cmdIscrivi = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTitoloSocieta
        '
        Me.lblTitoloSocieta.Location = New System.Drawing.Point(12, 15)
        Me.lblTitoloSocieta.Name = "lblTitoloSocieta"
        Me.lblTitoloSocieta.Size = New System.Drawing.Size(60, 16)
        Me.lblTitoloSocieta.Text = "Società"
        '
        'lblSocieta
        '
        Me.lblSocieta.Location = New System.Drawing.Point(75, 15)
        Me.lblSocieta.Name = "lblSocieta"
        Me.lblSocieta.Size = New System.Drawing.Size(260, 16)
        '
        'cmdSocieta
        '
        Me.cmdSocieta.Location = New System.Drawing.Point(343, 10)
        Me.cmdSocieta.Name = "cmdSocieta"
        Me.cmdSocieta.Size = New System.Drawing.Size(105, 25)
        Me.cmdSocieta.TabIndex = 0
        Me.cmdSocieta.Text = "Seleziona..."
        '
        'lblAtleti
        '
        Me.lblAtleti.Location = New System.Drawing.Point(12, 42)
        Me.lblAtleti.Name = "lblAtleti"
        Me.lblAtleti.Size = New System.Drawing.Size(436, 16)
        Me.lblAtleti.Text = "Atleti della società non ancora iscritti"
        '
        'clbAtleti
        '
        Me.clbAtleti.CheckOnClick = True
        Me.clbAtleti.Location = New System.Drawing.Point(12, 60)
        Me.clbAtleti.Name = "clbAtleti"
        Me.clbAtleti.Size = New System.Drawing.Size(436, 280)
        Me.clbAtleti.TabIndex = 1
        '
        'lblCategoria
        '
        Me.lblCategoria.Location = New System.Drawing.Point(12, 351)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(65, 16)
        Me.lblCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(80, 348)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(170, 21)
        Me.cmbCategoria.TabIndex = 2
        '
        'chkNoleggio
        '
        Me.chkNoleggio.Location = New System.Drawing.Point(260, 348)
        Me.chkNoleggio.Name = "chkNoleggio"
        Me.chkNoleggio.Size = New System.Drawing.Size(188, 20)
        Me.chkNoleggio.TabIndex = 3
        Me.chkNoleggio.Text = "Si-Card a noleggio"
        '
        'cmdIscrivi
        '
        Me.cmdIscrivi.Location = New System.Drawing.Point(12, 403)
        Me.cmdIscrivi.Name = "cmdIscrivi"
        Me.cmdIscrivi.Size = New System.Drawing.Size(120, 25)
        Me.cmdIscrivi.TabIndex = 4
        Me.cmdIscrivi.Text = "Iscrivi"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(373, 403)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 5
        Me.cmdChiudi.Text = "Chiudi"
        '
        'frmIscrizioniSocieta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(460, 440)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTitoloSocieta, Me.lblSocieta, Me.cmdSocieta, Me.lblAtleti, Me.clbAtleti, Me.lblCategoria, Me.cmbCategoria, Me.chkNoleggio, Me.cmdIscrivi, Me.cmdChiudi})
        Me.Name = "frmIscrizioniSocieta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Iscrizioni per società"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTitoloSocieta As System.Windows.Forms.Label
    Friend WithEvents lblSocieta As System.Windows.Forms.Label
    Friend WithEvents cmdSocieta As System.Windows.Forms.Button
    Friend WithEvents lblAtleti As System.Windows.Forms.Label
    Friend WithEvents clbAtleti As System.Windows.Forms.CheckedListBox
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents chkNoleggio As System.Windows.Forms.CheckBox
    Friend WithEvents cmdIscrivi As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
