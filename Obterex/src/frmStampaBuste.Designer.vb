<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStampaBuste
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmStampaBuste))
        Me.cmdScarica = New System.Windows.Forms.Button()
        Me.chkTotale = New System.Windows.Forms.CheckBox()
        Me.chkNazione = New System.Windows.Forms.CheckBox()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.chkTaglierina = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'cmdScarica
        '
        Me.cmdScarica.Location = New System.Drawing.Point(12, 77)
        Me.cmdScarica.Name = "cmdScarica"
        Me.cmdScarica.Size = New System.Drawing.Size(140, 23)
        Me.cmdScarica.TabIndex = 30
        Me.cmdScarica.Text = "Scarica loghi da internet"
        Me.cmdScarica.UseVisualStyleBackColor = True
        '
        'chkTotale
        '
        Me.chkTotale.AutoSize = True
        Me.chkTotale.Location = New System.Drawing.Point(12, 32)
        Me.chkTotale.Name = "chkTotale"
        Me.chkTotale.Size = New System.Drawing.Size(95, 17)
        Me.chkTotale.TabIndex = 11
        Me.chkTotale.Text = "Stampa Totale"
        Me.chkTotale.UseVisualStyleBackColor = True
        '
        'chkNazione
        '
        Me.chkNazione.AutoSize = True
        Me.chkNazione.Checked = True
        Me.chkNazione.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkNazione.Location = New System.Drawing.Point(12, 12)
        Me.chkNazione.Name = "chkNazione"
        Me.chkNazione.Size = New System.Drawing.Size(140, 17)
        Me.chkNazione.TabIndex = 10
        Me.chkNazione.Text = "Stampa Codice Nazione"
        Me.chkNazione.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(239, 77)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 32
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(158, 77)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 31
        Me.cmdOk.Text = "Stampa"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'chkTaglierina
        '
        Me.chkTaglierina.AutoSize = True
        Me.chkTaglierina.Location = New System.Drawing.Point(12, 54)
        Me.chkTaglierina.Name = "chkTaglierina"
        Me.chkTaglierina.Size = New System.Drawing.Size(120, 17)
        Me.chkTaglierina.TabIndex = 12
        Me.chkTaglierina.Text = "Ordine per taglierina"
        Me.chkTaglierina.UseVisualStyleBackColor = True
        '
        'frmStampaBuste
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(322, 105)
        Me.Controls.Add(Me.chkTaglierina)
        Me.Controls.Add(Me.cmdScarica)
        Me.Controls.Add(Me.chkTotale)
        Me.Controls.Add(Me.chkNazione)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStampaBuste"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Buste Società"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdScarica As System.Windows.Forms.Button
    Friend WithEvents chkTotale As System.Windows.Forms.CheckBox
    Friend WithEvents chkNazione As System.Windows.Forms.CheckBox
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents chkTaglierina As System.Windows.Forms.CheckBox
End Class
