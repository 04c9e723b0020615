<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPlugins
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPlugins))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lstPlugins = New System.Windows.Forms.ListBox()
        Me.GroupOperazioni = New System.Windows.Forms.GroupBox()
        Me.cmdElimina = New System.Windows.Forms.Button()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.cmdAggiungi = New System.Windows.Forms.Button()
        Me.Esci = New System.Windows.Forms.Button()
        Me.GroupOperazioni.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(41, 13)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "Plugins"
        '
        'lstPlugins
        '
        Me.lstPlugins.FormattingEnabled = True
        Me.lstPlugins.Location = New System.Drawing.Point(12, 26)
        Me.lstPlugins.Name = "lstPlugins"
        Me.lstPlugins.Size = New System.Drawing.Size(238, 199)
        Me.lstPlugins.Sorted = True
        Me.lstPlugins.TabIndex = 1
        '
        'GroupOperazioni
        '
        Me.GroupOperazioni.Controls.Add(Me.cmdElimina)
        Me.GroupOperazioni.Controls.Add(Me.cmdModifica)
        Me.GroupOperazioni.Controls.Add(Me.cmdAggiungi)
        Me.GroupOperazioni.Location = New System.Drawing.Point(265, 8)
        Me.GroupOperazioni.Name = "GroupOperazioni"
        Me.GroupOperazioni.Size = New System.Drawing.Size(99, 184)
        Me.GroupOperazioni.TabIndex = 13
        Me.GroupOperazioni.TabStop = False
        '
        'cmdElimina
        '
        Me.cmdElimina.Location = New System.Drawing.Point(6, 76)
        Me.cmdElimina.Name = "cmdElimina"
        Me.cmdElimina.Size = New System.Drawing.Size(85, 23)
        Me.cmdElimina.TabIndex = 11
        Me.cmdElimina.Text = "Elimina"
        Me.cmdElimina.UseVisualStyleBackColor = True
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(6, 47)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(85, 23)
        Me.cmdModifica.TabIndex = 10
        Me.cmdModifica.Text = "Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'cmdAggiungi
        '
        Me.cmdAggiungi.Location = New System.Drawing.Point(6, 18)
        Me.cmdAggiungi.Name = "cmdAggiungi"
        Me.cmdAggiungi.Size = New System.Drawing.Size(85, 23)
        Me.cmdAggiungi.TabIndex = 9
        Me.cmdAggiungi.Text = "Aggiungi"
        Me.cmdAggiungi.UseVisualStyleBackColor = True
        '
        'Esci
        '
        Me.Esci.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Esci.Location = New System.Drawing.Point(271, 198)
        Me.Esci.Name = "Esci"
        Me.Esci.Size = New System.Drawing.Size(85, 23)
        Me.Esci.TabIndex = 14
        Me.Esci.Text = "Esci"
        Me.Esci.UseVisualStyleBackColor = True
        '
        'FrmPlugins
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(372, 234)
        Me.Controls.Add(Me.Esci)
        Me.Controls.Add(Me.GroupOperazioni)
        Me.Controls.Add(Me.lstPlugins)
        Me.Controls.Add(Me.Label1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPlugins"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Plugins"
        Me.GroupOperazioni.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lstPlugins As System.Windows.Forms.ListBox
    Friend WithEvents GroupOperazioni As System.Windows.Forms.GroupBox
    Friend WithEvents cmdElimina As System.Windows.Forms.Button
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Friend WithEvents cmdAggiungi As System.Windows.Forms.Button
    Friend WithEvents Esci As System.Windows.Forms.Button
End Class
