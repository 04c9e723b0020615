<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmExportEventor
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmExportEventor))
        Me.cmdEsporta = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkExportRaceNumber = New System.Windows.Forms.CheckBox()
        Me.udRaceNumber = New System.Windows.Forms.NumericUpDown()
        CType(Me.udRaceNumber, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdEsporta
        '
        Me.cmdEsporta.Location = New System.Drawing.Point(239, 22)
        Me.cmdEsporta.Name = "cmdEsporta"
        Me.cmdEsporta.Size = New System.Drawing.Size(75, 23)
        Me.cmdEsporta.TabIndex = 4
        Me.cmdEsporta.Text = "Esporta"
        Me.cmdEsporta.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(239, 53)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 5
        Me.Button1.Text = "Esci"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkExportRaceNumber
        '
        Me.chkExportRaceNumber.AutoSize = True
        Me.chkExportRaceNumber.Location = New System.Drawing.Point(26, 22)
        Me.chkExportRaceNumber.Name = "chkExportRaceNumber"
        Me.chkExportRaceNumber.Size = New System.Drawing.Size(131, 17)
        Me.chkExportRaceNumber.TabIndex = 6
        Me.chkExportRaceNumber.Text = "Esporta Race Number"
        Me.chkExportRaceNumber.UseVisualStyleBackColor = True
        '
        'udRaceNumber
        '
        Me.udRaceNumber.Location = New System.Drawing.Point(45, 45)
        Me.udRaceNumber.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udRaceNumber.Name = "udRaceNumber"
        Me.udRaceNumber.Size = New System.Drawing.Size(61, 20)
        Me.udRaceNumber.TabIndex = 7
        Me.udRaceNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.udRaceNumber.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'FrmExportEventor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(326, 88)
        Me.Controls.Add(Me.udRaceNumber)
        Me.Controls.Add(Me.chkExportRaceNumber)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.cmdEsporta)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmExportEventor"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Eventor"
        CType(Me.udRaceNumber, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cmdEsporta As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkExportRaceNumber As System.Windows.Forms.CheckBox
    Friend WithEvents udRaceNumber As System.Windows.Forms.NumericUpDown

End Class
