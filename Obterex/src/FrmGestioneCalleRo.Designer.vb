<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGestioneCalleRo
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
        Me.lstCard = New System.Windows.Forms.ListBox()
        Me.lblDa = New System.Windows.Forms.Label()
        Me.txtDa = New System.Windows.Forms.TextBox()
        Me.lblA = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.lblTotale = New System.Windows.Forms.Label()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lstCard
        '
        Me.lstCard.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstCard.Location = New System.Drawing.Point(12, 12)
        Me.lstCard.Name = "lstCard"
        Me.lstCard.Size = New System.Drawing.Size(150, 360)
        Me.lstCard.TabIndex = 0
        '
        'lblDa
        '
        Me.lblDa.Location = New System.Drawing.Point(172, 14)
        Me.lblDa.Name = "lblDa"
        Me.lblDa.Size = New System.Drawing.Size(30, 16)
        Me.lblDa.Text = "Da"
        '
        'txtDa
        '
        Me.txtDa.Location = New System.Drawing.Point(205, 12)
        Me.txtDa.Name = "txtDa"
        Me.txtDa.Size = New System.Drawing.Size(110, 20)
        Me.txtDa.TabIndex = 1
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(172, 40)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(30, 16)
        Me.lblA.Text = "A"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(205, 38)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(110, 20)
        Me.txtA.TabIndex = 2
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(172, 66)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(143, 25)
        Me.cmdAggiungi.TabIndex = 3
        Me.cmdAggiungi.Text = "Aggiungi"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(172, 96)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(143, 25)
        Me.cmdElimina.TabIndex = 4
        Me.cmdElimina.Text = "Elimina selezionate"
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(172, 126)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(143, 25)
        Me.cmdImporta.TabIndex = 5
        Me.cmdImporta.Text = "Importa da file..."
        '
        'lblTotale
        '
        Me.lblTotale.Location = New System.Drawing.Point(172, 160)
        Me.lblTotale.Name = "lblTotale"
        Me.lblTotale.Size = New System.Drawing.Size(143, 40)
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(159, 385)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 6
        Me.cmdOk.Text = "Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(240, 385)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 7
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmGestioneCalleRo
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(330, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lstCard, Me.lblDa, Me.txtDa, Me.lblA, Me.txtA, Me.cmdAggiungi, Me.cmdElimina, Me.cmdImporta, Me.lblTotale, Me.cmdOk, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmGestioneCalleRo"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Si-Card a noleggio"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lstCard As System.Windows.Forms.ListBox
    Friend WithEvents lblDa As System.Windows.Forms.Label
    Friend WithEvents txtDa As System.Windows.Forms.TextBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents lblTotale As System.Windows.Forms.Label
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
