<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisualManual
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then components.Dispose()
        MyBase.Dispose(disposing)
    End Sub

    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.imgSchermata = New System.Windows.Forms.PictureBox()
        Me.TimerControllo = New System.Windows.Forms.Timer(Me.components)
        CType(Me.imgSchermata, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'imgSchermata
        '
        Me.imgSchermata.BackColor = System.Drawing.Color.Black
        Me.imgSchermata.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgSchermata.Name = "imgSchermata"
        Me.imgSchermata.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgSchermata.TabStop = False
        '
        'TimerControllo
        '
        Me.TimerControllo.Enabled = True
        Me.TimerControllo.Interval = 1000
        '
        'FrmVisualManual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 540)
        Me.Controls.Add(Me.imgSchermata)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmVisualManual"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obterex Videobrick"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.imgSchermata, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents imgSchermata As System.Windows.Forms.PictureBox
    Friend WithEvents TimerControllo As System.Windows.Forms.Timer
End Class
