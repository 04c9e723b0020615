<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ucModStaffettaContainer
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
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.lblStaffetta = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.cmdSelStaffetta = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblStaffetta
        '
        Me.lblStaffetta.AutoSize = True
        Me.lblStaffetta.Location = New System.Drawing.Point(17, 4)
        Me.lblStaffetta.Name = "lblStaffetta"
        Me.lblStaffetta.Size = New System.Drawing.Size(47, 13)
        Me.lblStaffetta.TabIndex = 0
        Me.lblStaffetta.Text = "Staffetta"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(20, 21)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(227, 20)
        Me.TextBox1.TabIndex = 1
        '
        'cmdSelStaffetta
        '
        Me.cmdSelStaffetta.Location = New System.Drawing.Point(253, 21)
        Me.cmdSelStaffetta.Name = "cmdSelStaffetta"
        Me.cmdSelStaffetta.Size = New System.Drawing.Size(40, 20)
        Me.cmdSelStaffetta.TabIndex = 2
        Me.cmdSelStaffetta.Text = "..."
        Me.cmdSelStaffetta.UseVisualStyleBackColor = True
        '
        'ucModStaffettaContainer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.cmdSelStaffetta)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.lblStaffetta)
        Me.Name = "ucModStaffettaContainer"
        Me.Size = New System.Drawing.Size(314, 368)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents lblStaffetta As System.Windows.Forms.Label
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents cmdSelStaffetta As System.Windows.Forms.Button

End Class
