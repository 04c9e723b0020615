<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LanternaCheckBox
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LanternaCheckBox))
Me.cmdOK = New System.Windows.Forms.Button()
Me.cmdKO = New System.Windows.Forms.Button()
Me.lblProgressivo = New System.Windows.Forms.Label()
Me.lblPunti = New System.Windows.Forms.Label()
Me.SuspendLayout()
'
'cmdOK
'
Me.cmdOK.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdOK.Image = CType(resources.GetObject("cmdOK.Image"), System.Drawing.Image)
Me.cmdOK.Location = New System.Drawing.Point(0, 13)
Me.cmdOK.Name = "cmdOK"
Me.cmdOK.Size = New System.Drawing.Size(30, 36)
Me.cmdOK.TabIndex = 31
Me.cmdOK.Text = "100"
Me.cmdOK.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
Me.cmdOK.UseVisualStyleBackColor = False
Me.cmdOK.Visible = False
'
'cmdKO
'
Me.cmdKO.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.cmdKO.Image = CType(resources.GetObject("cmdKO.Image"), System.Drawing.Image)
Me.cmdKO.Location = New System.Drawing.Point(0, 13)
Me.cmdKO.Name = "cmdKO"
Me.cmdKO.Size = New System.Drawing.Size(30, 37)
Me.cmdKO.TabIndex = 30
Me.cmdKO.Text = "100"
Me.cmdKO.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
Me.cmdKO.UseVisualStyleBackColor = False
'
'lblProgressivo
'
Me.lblProgressivo.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblProgressivo.Location = New System.Drawing.Point(0, 0)
Me.lblProgressivo.Name = "lblProgressivo"
Me.lblProgressivo.Size = New System.Drawing.Size(30, 11)
Me.lblProgressivo.TabIndex = 32
Me.lblProgressivo.Text = "100"
Me.lblProgressivo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'lblPunti
'
Me.lblPunti.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
Me.lblPunti.ForeColor = System.Drawing.Color.Blue
Me.lblPunti.Location = New System.Drawing.Point(0, 49)
Me.lblPunti.Name = "lblPunti"
Me.lblPunti.Size = New System.Drawing.Size(30, 11)
Me.lblPunti.TabIndex = 33
Me.lblPunti.Text = "100"
Me.lblPunti.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
'
'LanternaCheckBox
'
Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
Me.Controls.Add(Me.lblPunti)
Me.Controls.Add(Me.lblProgressivo)
Me.Controls.Add(Me.cmdOK)
Me.Controls.Add(Me.cmdKO)
Me.Name = "LanternaCheckBox"
Me.Size = New System.Drawing.Size(30, 62)
Me.ResumeLayout(False)

End Sub
    Friend WithEvents cmdKO As System.Windows.Forms.Button
    Friend WithEvents cmdOK As System.Windows.Forms.Button
    Friend WithEvents lblProgressivo As System.Windows.Forms.Label
    Friend WithEvents lblPunti As System.Windows.Forms.Label

End Class
