<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmVisual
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
        Me.lblDescrizione = New System.Windows.Forms.Label()
        Me.lblTitolo = New System.Windows.Forms.Label()
        Me.Griglia = New System.Windows.Forms.DataGridView()
        Me.LblVisual = New System.Windows.Forms.Label()
        Me.imgSponsor = New System.Windows.Forms.PictureBox()
        Me.imgLogo = New System.Windows.Forms.PictureBox()
        Me.TimerScroll = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSponsor = New System.Windows.Forms.Timer(Me.components)
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgSponsor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblDescrizione
        '
        Me.lblDescrizione.AutoSize = True
        Me.lblDescrizione.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblDescrizione.Name = "lblDescrizione"
        Me.lblDescrizione.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        '
        'lblTitolo
        '
        Me.lblTitolo.AutoSize = True
        Me.lblTitolo.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblTitolo.Name = "lblTitolo"
        Me.lblTitolo.Padding = New System.Windows.Forms.Padding(8, 4, 8, 4)
        '
        'Griglia
        '
        Me.Griglia.AllowUserToAddRows = False
        Me.Griglia.AllowUserToDeleteRows = False
        Me.Griglia.AllowUserToResizeRows = False
        Me.Griglia.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.Griglia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.Griglia.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.Griglia.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Griglia.EnableHeadersVisualStyles = False
        Me.Griglia.Name = "Griglia"
        Me.Griglia.ReadOnly = True
        Me.Griglia.RowHeadersVisible = False
        Me.Griglia.ScrollBars = System.Windows.Forms.ScrollBars.None
        Me.Griglia.TabStop = False
        '
        'LblVisual
        '
        Me.LblVisual.AutoSize = True
        Me.LblVisual.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.LblVisual.Image = Global.Visual.My.Resources.Resources.Warning16x16
        Me.LblVisual.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.LblVisual.Name = "LblVisual"
        Me.LblVisual.Padding = New System.Windows.Forms.Padding(24, 2, 2, 2)
        Me.LblVisual.Visible = False
        '
        'imgSponsor
        '
        Me.imgSponsor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgSponsor.Name = "imgSponsor"
        Me.imgSponsor.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgSponsor.TabStop = False
        Me.imgSponsor.Visible = False
        '
        'imgLogo
        '
        Me.imgLogo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgLogo.Location = New System.Drawing.Point(800, 0)
        Me.imgLogo.Name = "imgLogo"
        Me.imgLogo.Size = New System.Drawing.Size(160, 80)
        Me.imgLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLogo.TabStop = False
        Me.imgLogo.Visible = False
        '
        'FrmVisual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(960, 540)
        Me.Controls.Add(Me.Griglia)
        Me.Controls.Add(Me.imgSponsor)
        Me.Controls.Add(Me.lblTitolo)
        Me.Controls.Add(Me.lblDescrizione)
        Me.Controls.Add(Me.LblVisual)
        Me.Controls.Add(Me.imgLogo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FrmVisual"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Obterex Visual"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.Griglia, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgSponsor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDescrizione As System.Windows.Forms.Label
    Friend WithEvents lblTitolo As System.Windows.Forms.Label
    Friend WithEvents Griglia As System.Windows.Forms.DataGridView
    Friend WithEvents LblVisual As System.Windows.Forms.Label
    Friend WithEvents imgSponsor As System.Windows.Forms.PictureBox
    Friend WithEvents imgLogo As System.Windows.Forms.PictureBox
    Friend WithEvents TimerScroll As System.Windows.Forms.Timer
    Friend WithEvents TimerSponsor As System.Windows.Forms.Timer
End Class
