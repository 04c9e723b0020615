<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCategorieProva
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
        Me.lstCoppie = New System.Windows.Forms.ListBox()
        Me.lblCard = New System.Windows.Forms.Label()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.lblCategoria = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstCoppie
        '
        Me.lstCoppie.Location = New System.Drawing.Point(12, 12)
        Me.lstCoppie.Name = "lstCoppie"
        Me.lstCoppie.Size = New System.Drawing.Size(200, 300)
        Me.lstCoppie.TabIndex = 0
        '
        'lblCard
        '
        Me.lblCard.Location = New System.Drawing.Point(222, 14)
        Me.lblCard.Name = "lblCard"
        Me.lblCard.Size = New System.Drawing.Size(146, 16)
        Me.lblCard.Text = "Si-Card"
        '
        'txtCard
        '
        Me.txtCard.Location = New System.Drawing.Point(222, 32)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(146, 20)
        Me.txtCard.TabIndex = 1
        '
        'lblCategoria
        '
        Me.lblCategoria.Location = New System.Drawing.Point(222, 58)
        Me.lblCategoria.Name = "lblCategoria"
        Me.lblCategoria.Size = New System.Drawing.Size(146, 16)
        Me.lblCategoria.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(222, 76)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(146, 21)
        Me.cmbCategoria.TabIndex = 2
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(222, 105)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(146, 25)
        Me.cmdAggiungi.TabIndex = 3
        Me.cmdAggiungi.Text = "Aggiungi"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(222, 135)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(146, 25)
        Me.cmdElimina.TabIndex = 4
        Me.cmdElimina.Text = "Elimina"
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(212, 323)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(293, 323)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'frmCategorieProva
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(380, 360)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstCoppie, Me.lblCard, Me.txtCard, Me.lblCategoria, Me.cmbCategoria, Me.cmdAggiungi, Me.cmdElimina, Me.cmdOk, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCategorieProva"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Abbinamento Categorie Prova"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstCoppie As System.Windows.Forms.ListBox
    Friend WithEvents lblCard As System.Windows.Forms.Label
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents lblCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
