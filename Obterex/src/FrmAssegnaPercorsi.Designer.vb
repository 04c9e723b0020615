<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAssegnaPercorsi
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
        Me.lvAtleti = New System.Windows.Forms.ListView()
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.cmdAssegna = New System.Windows.Forms.Button()
        Me.cmdAutomatico = New System.Windows.Forms.Button()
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
        Me.cmbCategoria.Size = New System.Drawing.Size(180, 21)
        Me.cmbCategoria.TabIndex = 0
        '
        'lvAtleti
        '
        Me.lvAtleti.View = System.Windows.Forms.View.Details
        Me.lvAtleti.FullRowSelect = True
        Me.lvAtleti.HideSelection = False
        Me.lvAtleti.Location = New System.Drawing.Point(12, 42)
        Me.lvAtleti.Name = "lvAtleti"
        Me.lvAtleti.Size = New System.Drawing.Size(496, 300)
        Me.lvAtleti.TabIndex = 1
        '
        'lblPercorso
        '
        Me.lblPercorso.Location = New System.Drawing.Point(12, 353)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(65, 16)
        Me.lblPercorso.Text = "Percorso"
        '
        'cmbPercorso
        '
        Me.cmbPercorso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPercorso.Location = New System.Drawing.Point(80, 350)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(180, 21)
        Me.cmbPercorso.TabIndex = 2
        '
        'cmdAssegna
        '
        Me.cmdAssegna.Location = New System.Drawing.Point(268, 348)
        Me.cmdAssegna.Name = "cmdAssegna"
        Me.cmdAssegna.Size = New System.Drawing.Size(100, 25)
        Me.cmdAssegna.TabIndex = 3
        Me.cmdAssegna.Text = "Assegna"
        '
        'cmdAutomatico
        '
        Me.cmdAutomatico.Location = New System.Drawing.Point(12, 385)
        Me.cmdAutomatico.Name = "cmdAutomatico"
        Me.cmdAutomatico.Size = New System.Drawing.Size(180, 25)
        Me.cmdAutomatico.TabIndex = 4
        Me.cmdAutomatico.Text = "Assegnazione automatica"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(433, 385)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 5
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FrmAssegnaPercorsi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(520, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCategoria, Me.cmbCategoria, Me.lvAtleti, Me.lblPercorso, Me.cmbPercorso, Me.cmdAssegna, Me.cmdAutomatico, Me.cmdChiudi})
        Me.Name = "FrmAssegnaPercorsi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Assegna Percorsi"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lvAtleti As System.Windows.Forms.ListView
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAssegna As System.Windows.Forms.Button
    Friend WithEvents cmdAutomatico As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
