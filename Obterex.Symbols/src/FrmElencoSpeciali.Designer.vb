<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmElencoSpeciali
    Inherits System.Windows.Forms.Form

    Friend WithEvents flpSimboli As System.Windows.Forms.FlowLayoutPanel

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.flpSimboli = New System.Windows.Forms.FlowLayoutPanel()
        Me.SuspendLayout()
        Me.flpSimboli.Dock = System.Windows.Forms.DockStyle.Fill
        Me.flpSimboli.FlowDirection = System.Windows.Forms.FlowDirection.TopDown
        Me.ClientSize = New System.Drawing.Size(376, 260)
        Me.Controls.Add(Me.flpSimboli)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "FrmElencoSpeciali"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Istruzioni Speciali"
        Me.ResumeLayout(False)
    End Sub
End Class
