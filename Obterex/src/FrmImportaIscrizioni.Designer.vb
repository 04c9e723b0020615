<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmImportaIscrizioni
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
        Me.lblFile = New System.Windows.Forms.Label()
        Me.txtFile = New System.Windows.Forms.TextBox()
        Me.cmdFile = New System.Windows.Forms.Button()
        Me.grpDoppi = New System.Windows.Forms.GroupBox()
        Me.optChiedi = New System.Windows.Forms.RadioButton()
        Me.optSalta = New System.Windows.Forms.RadioButton()
        Me.optImportaTutti = New System.Windows.Forms.RadioButton()
        Me.lblNota = New System.Windows.Forms.Label()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.grpDoppi.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblFile
        '
        Me.lblFile.Location = New System.Drawing.Point(12, 15)
        Me.lblFile.Name = "lblFile"
        Me.lblFile.Size = New System.Drawing.Size(40, 16)
        Me.lblFile.Text = "File"
        '
        'txtFile
        '
        Me.txtFile.Location = New System.Drawing.Point(55, 12)
        Me.txtFile.Name = "txtFile"
        Me.txtFile.Size = New System.Drawing.Size(330, 20)
        Me.txtFile.TabIndex = 0
        '
        'cmdFile
        '
        Me.cmdFile.Location = New System.Drawing.Point(391, 10)
        Me.cmdFile.Name = "cmdFile"
        Me.cmdFile.Size = New System.Drawing.Size(37, 24)
        Me.cmdFile.TabIndex = 1
        Me.cmdFile.Text = "..."
        '
        'grpDoppi
        '
        Me.grpDoppi.Controls.AddRange(New System.Windows.Forms.Control() {Me.optChiedi, Me.optSalta, Me.optImportaTutti})
        Me.grpDoppi.Location = New System.Drawing.Point(12, 42)
        Me.grpDoppi.Name = "grpDoppi"
        Me.grpDoppi.Size = New System.Drawing.Size(416, 96)
        Me.grpDoppi.TabIndex = 2
        Me.grpDoppi.Text = "Atleti già iscritti"
        '
        'optChiedi
        '
        Me.optChiedi.Location = New System.Drawing.Point(10, 20)
        Me.optChiedi.Name = "optChiedi"
        Me.optChiedi.Size = New System.Drawing.Size(396, 20)
        Me.optChiedi.TabIndex = 3
        Me.optChiedi.Text = "Chiedi per ogni atleta"
        '
        'optSalta
        '
        Me.optSalta.Location = New System.Drawing.Point(10, 44)
        Me.optSalta.Name = "optSalta"
        Me.optSalta.Size = New System.Drawing.Size(396, 20)
        Me.optSalta.TabIndex = 4
        Me.optSalta.Text = "Non importare"
        '
        'optImportaTutti
        '
        Me.optImportaTutti.Location = New System.Drawing.Point(10, 68)
        Me.optImportaTutti.Name = "optImportaTutti"
        Me.optImportaTutti.Size = New System.Drawing.Size(396, 20)
        Me.optImportaTutti.TabIndex = 5
        Me.optImportaTutti.Text = "Importa comunque"
        '
        'lblNota
        '
        Me.lblNota.Location = New System.Drawing.Point(12, 145)
        Me.lblNota.Name = "lblNota"
        Me.lblNota.Size = New System.Drawing.Size(416, 32)
        Me.lblNota.Text = "La prima riga del foglio contiene i nomi delle colonne (Cognome, Nome, Tessera, Società, Categoria, ...)."
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(272, 195)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(75, 25)
        Me.cmdImporta.TabIndex = 6
        Me.cmdImporta.Text = "Importa"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(353, 195)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmImportaIscrizioni
        '
        Me.AcceptButton = Me.cmdImporta
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(440, 230)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblFile, Me.txtFile, Me.cmdFile, Me.grpDoppi, Me.lblNota, Me.cmdImporta, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmImportaIscrizioni"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Importa Iscrizioni"
        Me.grpDoppi.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblFile As System.Windows.Forms.Label
    Friend WithEvents txtFile As System.Windows.Forms.TextBox
    Friend WithEvents cmdFile As System.Windows.Forms.Button
    Friend WithEvents grpDoppi As System.Windows.Forms.GroupBox
    Friend WithEvents optChiedi As System.Windows.Forms.RadioButton
    Friend WithEvents optSalta As System.Windows.Forms.RadioButton
    Friend WithEvents optImportaTutti As System.Windows.Forms.RadioButton
    Friend WithEvents lblNota As System.Windows.Forms.Label
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
