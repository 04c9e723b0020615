<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCheckMsgBox
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCheckMsgBox))
        Me.Button1 = New System.Windows.Forms.Button()
        Me.chkNonMostrare = New System.Windows.Forms.CheckBox()
        Me.lblMessaggio = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'Button1
        '
        Me.Button1.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Button1.Location = New System.Drawing.Point(156, 89)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 0
        Me.Button1.Text = "Ok"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'chkNonMostrare
        '
        Me.chkNonMostrare.AutoSize = True
        Me.chkNonMostrare.Location = New System.Drawing.Point(22, 63)
        Me.chkNonMostrare.Name = "chkNonMostrare"
        Me.chkNonMostrare.Size = New System.Drawing.Size(194, 17)
        Me.chkNonMostrare.TabIndex = 1
        Me.chkNonMostrare.Text = "Non mostrare più questo messaggio"
        Me.chkNonMostrare.UseVisualStyleBackColor = True
        '
        'lblMessaggio
        '
        Me.lblMessaggio.Location = New System.Drawing.Point(22, 9)
        Me.lblMessaggio.Name = "lblMessaggio"
        Me.lblMessaggio.Size = New System.Drawing.Size(354, 51)
        Me.lblMessaggio.TabIndex = 2
        Me.lblMessaggio.Text = "Messaggio"
        '
        'FrmCheckMsgBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(388, 124)
        Me.Controls.Add(Me.lblMessaggio)
        Me.Controls.Add(Me.chkNonMostrare)
        Me.Controls.Add(Me.Button1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCheckMsgBox"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Attenzione !"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents chkNonMostrare As System.Windows.Forms.CheckBox
    Friend WithEvents lblMessaggio As System.Windows.Forms.Label
End Class
