<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmTipoGara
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmTipoGara))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.cmdOk = New System.Windows.Forms.Button()
        Me.optMultiDay = New System.Windows.Forms.RadioButton()
        Me.optOneDay = New System.Windows.Forms.RadioButton()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Button1.Location = New System.Drawing.Point(2, 112)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 3
        Me.Button1.Text = "Annulla"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'cmdOk
        '
        Me.cmdOk.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdOk.Location = New System.Drawing.Point(209, 112)
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(75, 23)
        Me.cmdOk.TabIndex = 4
        Me.cmdOk.Text = "Avanti -->"
        Me.cmdOk.UseVisualStyleBackColor = True
        '
        'optMultiDay
        '
        Me.optMultiDay.AutoSize = True
        Me.optMultiDay.Location = New System.Drawing.Point(99, 65)
        Me.optMultiDay.Name = "optMultiDay"
        Me.optMultiDay.Size = New System.Drawing.Size(93, 17)
        Me.optMultiDay.TabIndex = 2
        Me.optMultiDay.Text = "Gara più giorni"
        Me.optMultiDay.UseVisualStyleBackColor = True
        '
        'optOneDay
        '
        Me.optOneDay.AutoSize = True
        Me.optOneDay.Checked = True
        Me.optOneDay.Location = New System.Drawing.Point(99, 30)
        Me.optOneDay.Name = "optOneDay"
        Me.optOneDay.Size = New System.Drawing.Size(84, 17)
        Me.optOneDay.TabIndex = 1
        Me.optOneDay.TabStop = True
        Me.optOneDay.Text = "Gara singola"
        Me.optOneDay.UseVisualStyleBackColor = True
        '
        'FrmTipoGara
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(289, 140)
        Me.Controls.Add(Me.optOneDay)
        Me.Controls.Add(Me.optMultiDay)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmTipoGara"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Tipo Gara"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents cmdOk As System.Windows.Forms.Button
    Friend WithEvents optMultiDay As System.Windows.Forms.RadioButton
    Friend WithEvents optOneDay As System.Windows.Forms.RadioButton
End Class
