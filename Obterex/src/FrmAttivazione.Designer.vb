<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmAttivazione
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.TxtChiave = New System.Windows.Forms.TextBox()
        Me.CmdOK = New System.Windows.Forms.Button()
        Me.CmdAnnulla = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 11)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(57, 17)
        Me.Label1.Text = "Nome"
        '
        'TxtNome
        '
        Me.TxtNome.Location = New System.Drawing.Point(66, 8)
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.Size = New System.Drawing.Size(203, 20)
        Me.TxtNome.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 37)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(57, 17)
        Me.Label2.Text = "Chiave"
        '
        'TxtChiave
        '
        Me.TxtChiave.Location = New System.Drawing.Point(66, 34)
        Me.TxtChiave.Name = "TxtChiave"
        Me.TxtChiave.Size = New System.Drawing.Size(203, 20)
        Me.TxtChiave.TabIndex = 1
        '
        'CmdOK
        '
        Me.CmdOK.Location = New System.Drawing.Point(124, 62)
        Me.CmdOK.Name = "CmdOK"
        Me.CmdOK.Size = New System.Drawing.Size(70, 25)
        Me.CmdOK.TabIndex = 2
        Me.CmdOK.Text = "&Ok"
        Me.CmdOK.UseVisualStyleBackColor = True
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.Location = New System.Drawing.Point(199, 62)
        Me.CmdAnnulla.Name = "CmdAnnulla"
        Me.CmdAnnulla.Size = New System.Drawing.Size(70, 25)
        Me.CmdAnnulla.TabIndex = 3
        Me.CmdAnnulla.Text = "&Annulla"
        Me.CmdAnnulla.UseVisualStyleBackColor = True
        '
        'FrmAttivazione
        '
        Me.AcceptButton = Me.CmdOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.CmdAnnulla
        Me.ClientSize = New System.Drawing.Size(277, 95)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.TxtChiave)
        Me.Controls.Add(Me.CmdOK)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmAttivazione"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attivazione"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtNome As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtChiave As System.Windows.Forms.TextBox
    Friend WithEvents CmdOK As System.Windows.Forms.Button
    Friend WithEvents CmdAnnulla As System.Windows.Forms.Button
End Class
