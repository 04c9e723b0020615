<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class FrmAnteprima
    Inherits System.Windows.Forms.Form

    Friend WithEvents picAnteprima As System.Windows.Forms.PictureBox
    Friend WithEvents cmdChiudi As System.Windows.Forms.Button

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.picAnteprima = New System.Windows.Forms.PictureBox()
        Me.cmdChiudi = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        Me.picAnteprima.Anchor = CType(System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.picAnteprima.BackColor = System.Drawing.Color.White
        Me.picAnteprima.Location = New System.Drawing.Point(8, 8)
        Me.picAnteprima.Size = New System.Drawing.Size(384, 520)
        Me.picAnteprima.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.cmdChiudi.Anchor = CType(System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.cmdChiudi.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdChiudi.Location = New System.Drawing.Point(312, 536)
        Me.cmdChiudi.Size = New System.Drawing.Size(80, 25)
        Me.cmdChiudi.Text = "Chiudi"
        Me.CancelButton = Me.cmdChiudi
        Me.ClientSize = New System.Drawing.Size(400, 569)
        Me.Controls.Add(Me.picAnteprima)
        Me.Controls.Add(Me.cmdChiudi)
        Me.MinimizeBox = False
        Me.Name = "FrmAnteprima"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Anteprima"
        Me.ResumeLayout(False)
    End Sub
End Class
