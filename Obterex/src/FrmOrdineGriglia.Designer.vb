<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrdineGriglia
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
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.lstAtleti = New System.Windows.Forms.ListBox()
        Me.cmdSu = New System.Windows.Forms.Button()
        Me.cmdGiu = New System.Windows.Forms.Button()
        Me.cmdListaBase = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCategoria
        '
        Me.lblCategoria.Location = New System.Drawing.Point(12, 15)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(65, 16)
        Me.lblCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(80, 12)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(170, 21)
        Me.cmbCategoria.TabIndex = 0
        '
        'lstAtleti
        '
        Me.lstAtleti.Location = New System.Drawing.Point(12, 42)
        Me.lstAtleti.Name = "lstAtleti"
        Me.lstAtleti.Size = New System.Drawing.Size(300, 355)
        Me.lstAtleti.TabIndex = 1
        '
        'cmdSu
        '
        Me.cmdSu.Location = New System.Drawing.Point(320, 42)
        Me.cmdSu.Name = "cmdSu"
        Me.cmdSu.Size = New System.Drawing.Size(88, 25)
        Me.cmdSu.TabIndex = 2
        Me.cmdSu.Text = "Su"
        '
        'cmdGiu
        '
        Me.cmdGiu.Location = New System.Drawing.Point(320, 72)
        Me.cmdGiu.Name = "cmdGiu"
        Me.cmdGiu.Size = New System.Drawing.Size(88, 25)
        Me.cmdGiu.TabIndex = 3
        Me.cmdGiu.Text = "Giù"
        '
        'cmdListaBase
        '
        Me.cmdListaBase.Location = New System.Drawing.Point(320, 112)
        Me.cmdListaBase.Name = "cmdListaBase"
        Me.cmdListaBase.Size = New System.Drawing.Size(88, 40)
        Me.cmdListaBase.TabIndex = 4
        Me.cmdListaBase.Text = "Ordina per lista base..."
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(333, 405)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 5
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FrmOrdineGriglia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(420, 440)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCategoria, Me.cmbCategoria, Me.lstAtleti, Me.cmdSu, Me.cmdGiu, Me.cmdListaBase, Me.cmdChiudi})
        Me.Name = "FrmOrdineGriglia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modifica Ordine Griglie"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lstAtleti As System.Windows.Forms.ListBox
    Friend WithEvents cmdSu As System.Windows.Forms.Button
    Friend WithEvents cmdGiu As System.Windows.Forms.Button
    Friend WithEvents cmdListaBase As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
