<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSocietaMD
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
        Me.Griglia = New SourceGrid.DataGrid
        Me.cmdChiudi = New System.Windows.Forms.Button
        Me.cmdCancellaSocieta = New System.Windows.Forms.Button
        Me.cmdAbbuoni = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Griglia
        '
        Me.Griglia.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Griglia.EnableSort = False
        Me.Griglia.FixedRows = 1
        Me.Griglia.Location = New System.Drawing.Point(12, 12)
        Me.Griglia.Name = "Griglia"
        Me.Griglia.SelectionMode = SourceGrid.GridSelectionMode.Row
        Me.Griglia.Size = New System.Drawing.Size(489, 222)
        Me.Griglia.TabIndex = 5
        Me.Griglia.TabStop = True
        '
        'cmdChiudi
        '
        Me.cmdChiudi.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.Location = New System.Drawing.Point(426, 241)
        Me.cmdChiudi.Name = "cmdChiudi"
        Me.cmdChiudi.Size = New System.Drawing.Size(75, 23)
        Me.cmdChiudi.TabIndex = 8
        Me.cmdChiudi.Text = "Chiudi"
        Me.cmdChiudi.UseVisualStyleBackColor = True
        '
        'cmdCancellaSocieta
        '
        Me.cmdCancellaSocieta.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdCancellaSocieta.Location = New System.Drawing.Point(13, 241)
        Me.cmdCancellaSocieta.Name = "cmdCancellaSocieta"
        Me.cmdCancellaSocieta.Size = New System.Drawing.Size(142, 23)
        Me.cmdCancellaSocieta.TabIndex = 9
        Me.cmdCancellaSocieta.Text = "Cancella società rimosse"
        Me.cmdCancellaSocieta.UseVisualStyleBackColor = True
        '
        'cmdAbbuoni
        '
        Me.cmdAbbuoni.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdAbbuoni.Location = New System.Drawing.Point(161, 241)
        Me.cmdAbbuoni.Name = "cmdAbbuoni"
        Me.cmdAbbuoni.Size = New System.Drawing.Size(90, 23)
        Me.cmdAbbuoni.TabIndex = 10
        Me.cmdAbbuoni.Text = "Abbuoni..."
        Me.cmdAbbuoni.UseVisualStyleBackColor = True
        '
        'frmSocietaMD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(513, 273)
        Me.Controls.Add(Me.cmdAbbuoni)
        Me.Controls.Add(Me.cmdCancellaSocieta)
        Me.Controls.Add(Me.cmdChiudi)
        Me.Controls.Add(Me.Griglia)
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(489, 312)
        Me.Name = "frmSocietaMD"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Società"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Griglia As SourceGrid.DataGrid
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button
    Friend WithEvents cmdCancellaSocieta As System.Windows.Forms.Button
    Friend WithEvents cmdAbbuoni As System.Windows.Forms.Button
End Class
