<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMD5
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
        Me.lblTesto = New System.Windows.Forms.Label()
        Me.txtTesto = New System.Windows.Forms.TextBox()
        Me.lblMD5 = New System.Windows.Forms.Label()
        Me.txtMD5 = New System.Windows.Forms.TextBox()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblTesto
        '
        Me.lblTesto.Location = New System.Drawing.Point(12, 15)
        Me.lblTesto.Name = "lblTesto"
        Me.lblTesto.Size = New System.Drawing.Size(60, 16)
        Me.lblTesto.Text = "Testo"
        '
        'txtTesto
        '
        Me.txtTesto.Location = New System.Drawing.Point(75, 12)
        Me.txtTesto.Name = "txtTesto"
        Me.txtTesto.Size = New System.Drawing.Size(300, 20)
        Me.txtTesto.TabIndex = 0
        '
        'lblMD5
        '
        Me.lblMD5.Location = New System.Drawing.Point(12, 41)
        Me.lblMD5.Name = "lblMD5"
        Me.lblMD5.Size = New System.Drawing.Size(60, 16)
        Me.lblMD5.Text = "MD5"
        '
        'txtMD5
        '
        Me.txtMD5.ReadOnly = True
        Me.txtMD5.Location = New System.Drawing.Point(75, 38)
        Me.txtMD5.Name = "txtMD5"
        Me.txtMD5.Size = New System.Drawing.Size(300, 20)
        Me.txtMD5.TabIndex = 1
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(300, 66)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 2
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'frmMD5
        '
        Me.CancelButton = Me.cmdChiudi
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(387, 101)
        Me.Controls.Add(Me.lblTesto)
        Me.Controls.Add(Me.txtTesto)
        Me.Controls.Add(Me.lblMD5)
        Me.Controls.Add(Me.txtMD5)
        Me.Controls.Add(Me.cmdChiudi)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMD5"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "MD5"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTesto As System.Windows.Forms.Label
    Friend WithEvents txtTesto As System.Windows.Forms.TextBox
    Friend WithEvents lblMD5 As System.Windows.Forms.Label
    Friend WithEvents txtMD5 As System.Windows.Forms.TextBox
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
