<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPettoraliND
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
        Me.lblRange = New System.Windows.Forms.Label()
        Me.lblDa = New System.Windows.Forms.Label()
        Me.txtDa = New System.Windows.Forms.TextBox()
        Me.lblA = New System.Windows.Forms.Label()
        Me.txtA = New System.Windows.Forms.TextBox()
        Me.lblND = New System.Windows.Forms.Label()
        Me.lstND = New System.Windows.Forms.ListBox()
        Me.txtPettorale = New System.Windows.Forms.TextBox()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdImporta = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblRange
        '
        Me.lblRange.Location = New System.Drawing.Point(12, 14)
        Me.lblRange.Name = "lblRange"
        Me.lblRange.Size = New System.Drawing.Size(300, 16)
        Me.lblRange.Text = "Pettorali assegnabili"
        '
        'lblDa
        '
        Me.lblDa.Location = New System.Drawing.Point(12, 38)
        Me.lblDa.Name = "lblDa"
        Me.lblDa.Size = New System.Drawing.Size(30, 16)
        Me.lblDa.Text = "Da"
        '
        'txtDa
        '
        Me.txtDa.Location = New System.Drawing.Point(45, 35)
        Me.txtDa.Name = "txtDa"
        Me.txtDa.Size = New System.Drawing.Size(80, 20)
        Me.txtDa.TabIndex = 0
        '
        'lblA
        '
        Me.lblA.Location = New System.Drawing.Point(135, 38)
        Me.lblA.Name = "lblA"
        Me.lblA.Size = New System.Drawing.Size(30, 16)
        Me.lblA.Text = "A"
        '
        'txtA
        '
        Me.txtA.Location = New System.Drawing.Point(168, 35)
        Me.txtA.Name = "txtA"
        Me.txtA.Size = New System.Drawing.Size(80, 20)
        Me.txtA.TabIndex = 1
        '
        'lblND
        '
        Me.lblND.Location = New System.Drawing.Point(12, 66)
        Me.lblND.Name = "lblND"
        Me.lblND.Size = New System.Drawing.Size(300, 16)
        Me.lblND.Text = "Pettorali non disponibili"
        '
        'lstND
        '
        Me.lstND.SelectionMode = System.Windows.Forms.SelectionMode.MultiExtended
        Me.lstND.Location = New System.Drawing.Point(12, 85)
        Me.lstND.Name = "lstND"
        Me.lstND.Size = New System.Drawing.Size(150, 290)
        Me.lstND.TabIndex = 2
        '
        'txtPettorale
        '
        Me.txtPettorale.Location = New System.Drawing.Point(172, 85)
        Me.txtPettorale.Name = "txtPettorale"
        Me.txtPettorale.Size = New System.Drawing.Size(143, 20)
        Me.txtPettorale.TabIndex = 3
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(172, 111)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(143, 25)
        Me.cmdAggiungi.TabIndex = 4
        Me.cmdAggiungi.Text = "Aggiungi"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(172, 141)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(143, 25)
        Me.cmdElimina.TabIndex = 5
        Me.cmdElimina.Text = "Elimina selezionati"
        '
        'cmdImporta
        '
        Me.cmdImporta.Location = New System.Drawing.Point(172, 171)
        Me.cmdImporta.Name = "cmdImporta"
        Me.cmdImporta.Size = New System.Drawing.Size(143, 25)
        Me.cmdImporta.TabIndex = 6
        Me.cmdImporta.Text = "Importa da file..."
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(159, 385)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 7
        Me.cmdOk.Text = "Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(240, 385)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 8
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmPettoraliND
        '
        Me.AcceptButton = Me.cmdOk
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(330, 420)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblRange, Me.lblDa, Me.txtDa, Me.lblA, Me.txtA, Me.lblND, Me.lstND, Me.txtPettorale, Me.cmdAggiungi, Me.cmdElimina, Me.cmdImporta, Me.cmdOk, Me.cmdAnnulla})
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPettoraliND"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Pettorali Disponibili"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblRange As System.Windows.Forms.Label
    Friend WithEvents lblDa As System.Windows.Forms.Label
    Friend WithEvents txtDa As System.Windows.Forms.TextBox
    Friend WithEvents lblA As System.Windows.Forms.Label
    Friend WithEvents txtA As System.Windows.Forms.TextBox
    Friend WithEvents lblND As System.Windows.Forms.Label
    Friend WithEvents lstND As System.Windows.Forms.ListBox
    Friend WithEvents txtPettorale As System.Windows.Forms.TextBox
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdImporta As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
