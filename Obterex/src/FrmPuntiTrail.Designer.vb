<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPuntiTrail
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
        Me.lblPercorso = New System.Windows.Forms.Label()
        Me.cmbPercorso = New System.Windows.Forms.ComboBox()
        Me.Grid = New SourceGrid.Grid()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdTempi = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblPercorso
        '
        Me.lblPercorso.Location = New System.Drawing.Point(12, 15)
        Me.lblPercorso.Name = "lblPercorso"
        Me.lblPercorso.Size = New System.Drawing.Size(65, 16)
        Me.lblPercorso.Text = "Percorso"
        '
        'cmbPercorso
        '
        Me.cmbPercorso.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbPercorso.Location = New System.Drawing.Point(80, 12)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(180, 21)
        Me.cmbPercorso.TabIndex = 0
        '
        'Grid
        '
        Me.Grid.EnableSort = False
        Me.Grid.ToolTipText = ""
        Me.Grid.Location = New System.Drawing.Point(12, 42)
        Me.Grid.Name = "Grid"
        Me.Grid.Size = New System.Drawing.Size(876, 385)
        Me.Grid.TabIndex = 1
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(12, 435)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(110, 25)
        Me.cmdAggiungi.TabIndex = 2
        Me.cmdAggiungi.Text = "Aggiungi punto"
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(128, 435)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(110, 25)
        Me.cmdElimina.TabIndex = 3
        Me.cmdElimina.Text = "Elimina punto"
        '
        'cmdTempi
        '
        Me.cmdTempi.Location = New System.Drawing.Point(244, 435)
        Me.cmdTempi.Name = "cmdTempi"
        Me.cmdTempi.Size = New System.Drawing.Size(140, 25)
        Me.cmdTempi.TabIndex = 4
        Me.cmdTempi.Text = "Tempi penalità..."
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(732, 435)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 25)
        Me.cmdOk.TabIndex = 5
        Me.cmdOk.Text = "Ok"
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(813, 435)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 25)
        Me.cmdAnnulla.TabIndex = 6
        Me.cmdAnnulla.Text = "Annulla"
        '
        'FrmPuntiTrail
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.cmdAnnulla
        Me.ClientSize = New System.Drawing.Size(900, 470)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.lblPercorso, Me.cmbPercorso, Me.Grid, Me.cmdAggiungi, Me.cmdElimina, Me.cmdTempi, Me.cmdOk, Me.cmdAnnulla})
        Me.Name = "FrmPuntiTrail"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Sequenza Punti Trail-O"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblPercorso As System.Windows.Forms.Label
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
    Friend WithEvents Grid As SourceGrid.Grid
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdTempi As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
End Class
