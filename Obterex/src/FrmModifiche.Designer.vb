<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModifiche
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
        Me.lblCerca = New System.Windows.Forms.Label()
        Me.txtCerca = New System.Windows.Forms.TextBox()
        Me.cmdCerca = New System.Windows.Forms.Button()
        Me.lstAtleti = New System.Windows.Forms.ListBox()
        Me.lblCard = New System.Windows.Forms.Label()
        Me.txtCard = New System.Windows.Forms.TextBox()
        Me.lblCat = New System.Windows.Forms.Label()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.lblPer = New System.Windows.Forms.Label()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.cmdApplica = New System.Windows.Forms.Button()
        Me.lblCardLette = New System.Windows.Forms.Label()
        Me.lstCard = New System.Windows.Forms.ListBox()
        Me.lstLog = New System.Windows.Forms.ListBox()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblCerca
        '
        Me.lblCerca.Location = New System.Drawing.Point(12, 15)
        Me.lblCerca.Name = "lblCerca"
        Me.lblCerca.Size = New System.Drawing.Size(110, 16)
        Me.lblCerca.Text = "Pettorale / Nome"
        '
        'txtCerca
        '
        Me.txtCerca.Location = New System.Drawing.Point(125, 12)
        Me.txtCerca.Name = "txtCerca"
        Me.txtCerca.Size = New System.Drawing.Size(140, 20)
        Me.txtCerca.TabIndex = 0
        '
        'cmdCerca
        '
        Me.cmdCerca.Location = New System.Drawing.Point(271, 10)
        Me.cmdCerca.Name = "cmdCerca"
        Me.cmdCerca.Size = New System.Drawing.Size(75, 25)
        Me.cmdCerca.TabIndex = 1
        Me.cmdCerca.Text = "Cerca"
        '
        'lstAtleti
        '
        Me.lstAtleti.Location = New System.Drawing.Point(12, 42)
        Me.lstAtleti.Name = "lstAtleti"
        Me.lstAtleti.Size = New System.Drawing.Size(334, 200)
        Me.lstAtleti.TabIndex = 2
        '
        'lblCard
        '
        Me.lblCard.Location = New System.Drawing.Point(12, 253)
        Me.lblCard.Name = "lblCard"
        Me.lblCard.Size = New System.Drawing.Size(80, 16)
        Me.lblCard.Text = "Si-Card"
        '
        'txtCard
        '
        Me.txtCard.Location = New System.Drawing.Point(95, 250)
        Me.txtCard.Name = "txtCard"
        Me.txtCard.Size = New System.Drawing.Size(100, 20)
        Me.txtCard.TabIndex = 3
        '
        'lblCat
        '
        Me.lblCat.Location = New System.Drawing.Point(12, 279)
        Me.lblCat.Name = "lblCat"
        Me.lblCat.Size = New System.Drawing.Size(80, 16)
        Me.lblCat.Text = "Categoria"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCategoria.Location = New System.Drawing.Point(95, 276)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(150, 21)
        Me.cmbCategoria.TabIndex = 4
        '
        'lblPer
        '
        Me.lblPer.Location = New System.Drawing.Point(12, 305)
        Me.lblPer.Name = "lblPer"
        Me.lblPer.Size = New System.Drawing.Size(80, 16)
        Me.lblPer.Text = "Percorso"
        '
        'cmbPercorso
        '
        Me.cmbPercorso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPercorso.Location = New System.Drawing.Point(95, 302)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(150, 21)
        Me.cmbPercorso.TabIndex = 5
        '
        'cmdApplica
        '
        Me.cmdApplica.Location = New System.Drawing.Point(252, 300)
        Me.cmdApplica.Name = "cmdApplica"
        Me.cmdApplica.Size = New System.Drawing.Size(94, 25)
        Me.cmdApplica.TabIndex = 6
        Me.cmdApplica.Text = "Applica"
        '
        'lblCardLette
        '
        Me.lblCardLette.Location = New System.Drawing.Point(356, 15)
        Me.lblCardLette.Name = "lblCardLette"
        Me.lblCardLette.Size = New System.Drawing.Size(192, 16)
        Me.lblCardLette.Text = "Card lette non assegnate"
        '
        'lstCard
        '
        Me.lstCard.Location = New System.Drawing.Point(356, 35)
        Me.lstCard.Name = "lstCard"
        Me.lstCard.Size = New System.Drawing.Size(192, 290)
        Me.lstCard.TabIndex = 7
        '
        'lstLog
        '
        Me.lstLog.Location = New System.Drawing.Point(12, 335)
        Me.lstLog.Name = "lstLog"
        Me.lstLog.Size = New System.Drawing.Size(536, 66)
        Me.lstLog.TabIndex = 8
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(473, 407)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 25)
        Me.cmdChiudi.TabIndex = 9
        Me.cmdChiudi.Text = "Chiudi"
        '
        'FrmModifiche
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(560, 440)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblCerca, Me.txtCerca, Me.cmdCerca, Me.lstAtleti, Me.lblCard, Me.txtCard, Me.lblCat, Me.cmbCategoria, Me.lblPer, Me.cmbPercorso, Me.cmdApplica, Me.lblCardLette, Me.lstCard, Me.lstLog, Me.cmdChiudi})
        Me.Name = "FrmModifiche"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Modifiche Rapide"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblCerca As System.Windows.Forms.Label
    Friend WithEvents txtCerca As System.Windows.Forms.TextBox
    Friend WithEvents cmdCerca As System.Windows.Forms.Button
    Friend WithEvents lstAtleti As System.Windows.Forms.ListBox
    Friend WithEvents lblCard As System.Windows.Forms.Label
    Friend WithEvents txtCard As System.Windows.Forms.TextBox
    Friend WithEvents lblCat As System.Windows.Forms.Label
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents lblPer As System.Windows.Forms.Label
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents cmdApplica As System.Windows.Forms.Button
    Friend WithEvents lblCardLette As System.Windows.Forms.Label
    Friend WithEvents lstCard As System.Windows.Forms.ListBox
    Friend WithEvents lstLog As System.Windows.Forms.ListBox
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
