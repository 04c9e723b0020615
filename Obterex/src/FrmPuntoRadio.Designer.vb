<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmPuntoRadio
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPuntoRadio))
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.lblDll = New System.Windows.Forms.Label()
        Me.txtDesc = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCodice = New System.Windows.Forms.NumericUpDown()
        Me.udPassaggio = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        CType(Me.txtCodice, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.udPassaggio, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdOk
        '
        Me.cmdOk.Location = New System.Drawing.Point(41, 96)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 20
        Me.cmdOk.Text = "Ok"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(156, 96)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(75, 23)
        Me.cmdAnnulla.TabIndex = 30
        Me.cmdAnnulla.Text = "Annulla"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'lblDll
        '
        Me.lblDll.AutoSize = True
        Me.lblDll.Location = New System.Drawing.Point(13, 13)
        Me.lblDll.Name = "lblDll"
        Me.lblDll.Size = New System.Drawing.Size(40, 13)
        Me.lblDll.TabIndex = 6
        Me.lblDll.Text = "Codice"
        '
        'txtDesc
        '
        Me.txtDesc.Location = New System.Drawing.Point(16, 70)
        Me.txtDesc.Name = "txtDesc"
        Me.txtDesc.Size = New System.Drawing.Size(243, 20)
        Me.txtDesc.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 53)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(62, 13)
        Me.Label1.TabIndex = 9
        Me.Label1.Text = "Descrizione"
        '
        'txtCodice
        '
        Me.txtCodice.Location = New System.Drawing.Point(16, 30)
        Me.txtCodice.Maximum = New Decimal(New Integer() {512, 0, 0, 0})
        Me.txtCodice.Name = "txtCodice"
        Me.txtCodice.Size = New System.Drawing.Size(59, 20)
        Me.txtCodice.TabIndex = 1
        Me.txtCodice.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.txtCodice.Value = New Decimal(New Integer() {31, 0, 0, 0})
        '
        'udPassaggio
        '
        Me.udPassaggio.Location = New System.Drawing.Point(98, 30)
        Me.udPassaggio.Maximum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.udPassaggio.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udPassaggio.Name = "udPassaggio"
        Me.udPassaggio.Size = New System.Drawing.Size(59, 20)
        Me.udPassaggio.TabIndex = 2
        Me.udPassaggio.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udPassaggio.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(95, 13)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 13)
        Me.Label2.TabIndex = 32
        Me.Label2.Text = "Passaggio"
        '
        'FrmPuntoRadio
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(273, 124)
        Me.Controls.Add(Me.udPassaggio)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtCodice)
        Me.Controls.Add(Me.txtDesc)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblDll)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdOk)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmPuntoRadio"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Punto Radio"
        CType(Me.txtCodice, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.udPassaggio, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
    Friend WithEvents lblDll As System.Windows.Forms.Label
    Friend WithEvents txtDesc As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCodice As System.Windows.Forms.NumericUpDown
    Friend WithEvents udPassaggio As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
End Class
