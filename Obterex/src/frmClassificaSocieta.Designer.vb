<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmClassificaSocieta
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
        Me.lvSocieta = New System.Windows.Forms.ListView()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lvSocieta
        '
        Me.lvSocieta.FullRowSelect = True
        Me.lvSocieta.GridLines = True
        Me.lvSocieta.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvSocieta.View = System.Windows.Forms.View.Details
        Me.lvSocieta.Columns.Add("Pos.", 50)
        Me.lvSocieta.Columns.Add("Codice", 70)
        Me.lvSocieta.Columns.Add("Società", 230)
        Me.lvSocieta.Columns.Add("Punti", 80, System.Windows.Forms.HorizontalAlignment.Right)
        Me.lvSocieta.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lvSocieta.Location = New System.Drawing.Point(12, 12)
        Me.lvSocieta.Name = "lvSocieta"
        Me.lvSocieta.Size = New System.Drawing.Size(456, 330)
        Me.lvSocieta.TabIndex = 0
        '
        'cmdChiudi
        '
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Location = New System.Drawing.Point(393, 350)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 1
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'frmClassificaSocieta
        '
        Me.CancelButton = Me.cmdChiudi
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(480, 385)
        Me.Controls.Add(Me.lvSocieta)
        Me.Controls.Add(Me.cmdChiudi)
        Me.MinimumSize = New System.Drawing.Size(300, 200)
        Me.MinimizeBox = False
        Me.Name = "frmClassificaSocieta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Classifica Società"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lvSocieta As System.Windows.Forms.ListView
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
End Class
