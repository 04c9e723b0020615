<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPunteggi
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
        Me.lblTipo = New System.Windows.Forms.Label()
        Me.cmbTipoPunteggio = New System.Windows.Forms.ComboBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.chkClassifica = New System.Windows.Forms.CheckBox()
        Me.lblPuntiPrimo = New System.Windows.Forms.Label()
        Me.udPuntiPrimo = New System.Windows.Forms.NumericUpDown()
        Me.lblPuntiAltri = New System.Windows.Forms.Label()
        Me.udPuntiAltri = New System.Windows.Forms.NumericUpDown()
        Me.lblPuntiNoCL = New System.Windows.Forms.Label()
        Me.udPuntiNoCL = New System.Windows.Forms.NumericUpDown()
        Me.lblPuntiCategoria = New System.Windows.Forms.Label()
        Me.udPuntiCategoria = New System.Windows.Forms.NumericUpDown()
        Me.grdPunti = New System.Windows.Forms.DataGridView()
        Me.cmdSalva = New System.Windows.Forms.Button()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTipo
        '
        Me.lblTipo.Location = New System.Drawing.Point(12, 15)
        Me.lblTipo.Name = "lblTipo"
        Me.lblTipo.Size = New System.Drawing.Size(110, 16)
        Me.lblTipo.Text = "Tipo punteggio"
        '
        'cmbTipoPunteggio
        '
        Me.cmbTipoPunteggio.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbTipoPunteggio.Location = New System.Drawing.Point(125, 12)
        Me.cmbTipoPunteggio.Name = "cmbTipoPunteggio"
        Me.cmbTipoPunteggio.Size = New System.Drawing.Size(150, 21)
        Me.cmbTipoPunteggio.TabIndex = 0
        '
        'lblCategoria
        '
        Me.lblCategoria.Location = New System.Drawing.Point(12, 45)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(110, 16)
        Me.lblCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(125, 42)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(150, 21)
        Me.cmbCategoria.TabIndex = 1
        '
        'chkClassifica
        '
        Me.chkClassifica.Location = New System.Drawing.Point(12, 72)
        Me.chkClassifica.Name = "chkClassifica"
        Me.chkClassifica.Size = New System.Drawing.Size(263, 20)
        Me.chkClassifica.TabIndex = 2
        Me.chkClassifica.Text = "Punti validi per la classifica società"
        '
        'lblPuntiPrimo
        '
        Me.lblPuntiPrimo.Location = New System.Drawing.Point(12, 100)
        Me.lblPuntiPrimo.Name = "lblPuntiPrimo"
        Me.lblPuntiPrimo.Size = New System.Drawing.Size(160, 16)
        Me.lblPuntiPrimo.Text = "Punti primo classificato"
        '
        'udPuntiPrimo
        '
        Me.udPuntiPrimo.Maximum = 100000
        Me.udPuntiPrimo.Location = New System.Drawing.Point(185, 98)
        Me.udPuntiPrimo.Name = "udPuntiPrimo"
        Me.udPuntiPrimo.Size = New System.Drawing.Size(90, 20)
        Me.udPuntiPrimo.TabIndex = 3
        '
        'lblPuntiAltri
        '
        Me.lblPuntiAltri.Location = New System.Drawing.Point(12, 126)
        Me.lblPuntiAltri.Name = "lblPuntiAltri"
        Me.lblPuntiAltri.Size = New System.Drawing.Size(160, 16)
        Me.lblPuntiAltri.Text = "Punti altri classificati"
        '
        'udPuntiAltri
        '
        Me.udPuntiAltri.Maximum = 100000
        Me.udPuntiAltri.Location = New System.Drawing.Point(185, 124)
        Me.udPuntiAltri.Name = "udPuntiAltri"
        Me.udPuntiAltri.Size = New System.Drawing.Size(90, 20)
        Me.udPuntiAltri.TabIndex = 4
        '
        'lblPuntiNoCL
        '
        Me.lblPuntiNoCL.Location = New System.Drawing.Point(12, 152)
        Me.lblPuntiNoCL.Name = "lblPuntiNoCL"
        Me.lblPuntiNoCL.Size = New System.Drawing.Size(160, 16)
        Me.lblPuntiNoCL.Text = "Punti non classificati"
        '
        'udPuntiNoCL
        '
        Me.udPuntiNoCL.Maximum = 100000
        Me.udPuntiNoCL.Location = New System.Drawing.Point(185, 150)
        Me.udPuntiNoCL.Name = "udPuntiNoCL"
        Me.udPuntiNoCL.Size = New System.Drawing.Size(90, 20)
        Me.udPuntiNoCL.TabIndex = 5
        '
        'lblPuntiCategoria
        '
        Me.lblPuntiCategoria.Location = New System.Drawing.Point(12, 178)
        Me.lblPuntiCategoria.Name = "lblPuntiCategoria"
        Me.lblPuntiCategoria.Size = New System.Drawing.Size(160, 16)
        Me.lblPuntiCategoria.Text = "Punti categoria"
        '
        'udPuntiCategoria
        '
        Me.udPuntiCategoria.Maximum = 100000
        Me.udPuntiCategoria.Location = New System.Drawing.Point(185, 176)
        Me.udPuntiCategoria.Name = "udPuntiCategoria"
        Me.udPuntiCategoria.Size = New System.Drawing.Size(90, 20)
        Me.udPuntiCategoria.TabIndex = 6
        '
        'grdPunti
        '
        Me.grdPunti.AllowUserToAddRows = False
        Me.grdPunti.AllowUserToDeleteRows = False
        Me.grdPunti.RowHeadersVisible = False
        Me.grdPunti.Location = New System.Drawing.Point(290, 12)
        Me.grdPunti.Name = "grdPunti"
        Me.grdPunti.Size = New System.Drawing.Size(168, 372)
        Me.grdPunti.TabIndex = 7
        '
        'cmdSalva
        '
        Me.cmdSalva.Location = New System.Drawing.Point(12, 210)
        Me.cmdSalva.Name = "cmdSalva"
        Me.cmdSalva.Size = New System.Drawing.Size(120, 25)
        Me.cmdSalva.TabIndex = 8
        Me.cmdSalva.Text = "Salva categoria"
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(383, 395)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 9
        Me.cmdChiudi.Text = "Chiudi"
        '
        'frmPunteggi
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(470, 430)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblTipo, Me.cmbTipoPunteggio, Me.lblCategoria, Me.cmbCategoria, Me.chkClassifica, Me.lblPuntiPrimo, Me.udPuntiPrimo, Me.lblPuntiAltri, Me.udPuntiAltri, Me.lblPuntiNoCL, Me.udPuntiNoCL, Me.lblPuntiCategoria, Me.udPuntiCategoria, Me.grdPunti, Me.cmdSalva, Me.cmdChiudi})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPunteggi"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Punteggio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTipo As System.Windows.Forms.Label
    Friend WithEvents cmbTipoPunteggio As System.Windows.Forms.ComboBox
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents chkClassifica As System.Windows.Forms.CheckBox
    Friend WithEvents lblPuntiPrimo As System.Windows.Forms.Label
    Friend WithEvents udPuntiPrimo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPuntiAltri As System.Windows.Forms.Label
    Friend WithEvents udPuntiAltri As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPuntiNoCL As System.Windows.Forms.Label
    Friend WithEvents udPuntiNoCL As System.Windows.Forms.NumericUpDown
    Friend WithEvents lblPuntiCategoria As System.Windows.Forms.Label
    Friend WithEvents udPuntiCategoria As System.Windows.Forms.NumericUpDown
    Friend WithEvents grdPunti As System.Windows.Forms.DataGridView
    Friend WithEvents cmdSalva As System.Windows.Forms.Button
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
