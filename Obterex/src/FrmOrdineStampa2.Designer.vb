<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmOrdineStampa2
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrdineStampa2))
        Me.optPettorale = New System.Windows.Forms.RadioButton()
        Me.optNome = New System.Windows.Forms.RadioButton()
        Me.cmdStampa = New System.Windows.Forms.Button()
        Me.chkRagruppaPerCategoria = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'optPettorale
        '
        Me.optPettorale.AutoSize = True
        Me.optPettorale.Checked = True
        Me.optPettorale.Location = New System.Drawing.Point(44, 27)
        Me.optPettorale.Name = "optPettorale"
        Me.optPettorale.Size = New System.Drawing.Size(67, 17)
        Me.optPettorale.TabIndex = 0
        Me.optPettorale.TabStop = True
        Me.optPettorale.Text = "Pettorale"
        Me.optPettorale.UseVisualStyleBackColor = True
        '
        'optNome
        '
        Me.optNome.AutoSize = True
        Me.optNome.Location = New System.Drawing.Point(168, 27)
        Me.optNome.Name = "optNome"
        Me.optNome.Size = New System.Drawing.Size(53, 17)
        Me.optNome.TabIndex = 1
        Me.optNome.Text = "Nome"
        Me.optNome.UseVisualStyleBackColor = True
        '
        'cmdStampa
        '
        Me.cmdStampa.Location = New System.Drawing.Point(249, 70)
        Me.cmdStampa.Name = "cmdStampa"
        Me.cmdStampa.Size = New System.Drawing.Size(112, 23)
        Me.cmdStampa.TabIndex = 10
        Me.cmdStampa.Text = "Stampa"
        Me.cmdStampa.UseVisualStyleBackColor = True
        '
        'chkRagruppaPerCategoria
        '
        Me.chkRagruppaPerCategoria.AutoSize = True
        Me.chkRagruppaPerCategoria.Checked = True
        Me.chkRagruppaPerCategoria.CheckState = System.Windows.Forms.CheckState.Checked
        Me.chkRagruppaPerCategoria.Location = New System.Drawing.Point(44, 74)
        Me.chkRagruppaPerCategoria.Name = "chkRagruppaPerCategoria"
        Me.chkRagruppaPerCategoria.Size = New System.Drawing.Size(138, 17)
        Me.chkRagruppaPerCategoria.TabIndex = 4
        Me.chkRagruppaPerCategoria.Text = "Ragruppa per categoria"
        Me.chkRagruppaPerCategoria.UseVisualStyleBackColor = True
        '
        'FrmOrdineStampa2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(373, 106)
        Me.Controls.Add(Me.chkRagruppaPerCategoria)
        Me.Controls.Add(Me.cmdStampa)
        Me.Controls.Add(Me.optNome)
        Me.Controls.Add(Me.optPettorale)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmOrdineStampa2"
        Me.Text = "Ordine"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents optPettorale As System.Windows.Forms.RadioButton
    Friend WithEvents optNome As System.Windows.Forms.RadioButton
    Friend WithEvents cmdStampa As System.Windows.Forms.Button
    Friend WithEvents chkRagruppaPerCategoria As System.Windows.Forms.CheckBox
End Class
