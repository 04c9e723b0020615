<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmLicenza
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(Disposing)
    End Sub

    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdNonAccetto As System.Windows.Forms.Button
    Public WithEvents cmdAccetto As System.Windows.Forms.Button
    Public WithEvents Text1 As System.Windows.Forms.TextBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdNonAccetto = New System.Windows.Forms.Button()
        Me.cmdAccetto = New System.Windows.Forms.Button()
        Me.Text1 = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.CmdNonAccetto.Location = New System.Drawing.Point(327, 150)
        Me.CmdNonAccetto.Name = "CmdNonAccetto"
        Me.CmdNonAccetto.Size = New System.Drawing.Size(97, 25)
        Me.CmdNonAccetto.TabIndex = 2
        Me.CmdNonAccetto.Text = "Non Accetto"
        Me.cmdAccetto.Location = New System.Drawing.Point(2, 150)
        Me.cmdAccetto.Name = "cmdAccetto"
        Me.cmdAccetto.Size = New System.Drawing.Size(97, 25)
        Me.cmdAccetto.TabIndex = 1
        Me.cmdAccetto.Text = "Accetto"
        Me.Text1.Location = New System.Drawing.Point(2, 3)
        Me.Text1.Multiline = True
        Me.Text1.Name = "Text1"
        Me.Text1.Enabled = False
        Me.Text1.Size = New System.Drawing.Size(422, 141)
        Me.Text1.TabIndex = 0
        Me.Text1.Text = "Per usare Obterex occorre accettare il contratto di licenza d'uso."
        Me.Text1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ClientSize = New System.Drawing.Size(429, 180)
        Me.Controls.Add(Me.CmdNonAccetto)
        Me.Controls.Add(Me.cmdAccetto)
        Me.Controls.Add(Me.Text1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLicenza"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Licenza d'uso"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
