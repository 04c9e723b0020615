Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class FrmVisual
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    Public WithEvents ImgClass1 As System.Windows.Forms.PictureBox
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmVisual))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerMain = New System.Windows.Forms.Timer(Me.components)
        Me.TimerSponsor = New System.Windows.Forms.Timer(Me.components)
        Me.TimerScroll = New System.Windows.Forms.Timer(Me.components)
        Me.ImgClass1 = New System.Windows.Forms.PictureBox()
        Me.imgClass2 = New System.Windows.Forms.PictureBox()
        Me.CmdEsci = New System.Windows.Forms.Button()
        CType(Me.ImgClass1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.imgClass2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'ImgClass1
        '
        Me.ImgClass1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ImgClass1.Cursor = System.Windows.Forms.Cursors.Default
        Me.ImgClass1.Location = New System.Drawing.Point(0, 0)
        Me.ImgClass1.Name = "ImgClass1"
        Me.ImgClass1.Size = New System.Drawing.Size(957, 678)
        Me.ImgClass1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.ImgClass1.TabIndex = 3
        Me.ImgClass1.TabStop = False
        Me.ImgClass1.Visible = False
        '
        'imgClass2
        '
        Me.imgClass2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgClass2.Cursor = System.Windows.Forms.Cursors.Default
        Me.imgClass2.Location = New System.Drawing.Point(0, 0)
        Me.imgClass2.Name = "imgClass2"
        Me.imgClass2.Size = New System.Drawing.Size(957, 678)
        Me.imgClass2.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgClass2.TabIndex = 4
        Me.imgClass2.TabStop = False
        Me.imgClass2.Visible = False
        '
        'CmdEsci
        '
        Me.CmdEsci.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Image = CType(resources.GetObject("CmdEsci.Image"), System.Drawing.Image)
        Me.CmdEsci.Location = New System.Drawing.Point(932, 0)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(25, 25)
        Me.CmdEsci.TabIndex = 5
        Me.CmdEsci.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.CmdEsci.UseVisualStyleBackColor = False
        Me.CmdEsci.Visible = False
        '
        'FrmVisual
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(957, 678)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.imgClass2)
        Me.Controls.Add(Me.ImgClass1)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Location = New System.Drawing.Point(4, 30)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmVisual"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        CType(Me.ImgClass1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.imgClass2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TimerMain As System.Windows.Forms.Timer
    Friend WithEvents TimerSponsor As System.Windows.Forms.Timer
    Friend WithEvents TimerScroll As System.Windows.Forms.Timer
    Public WithEvents imgClass2 As System.Windows.Forms.PictureBox
    Public WithEvents CmdEsci As System.Windows.Forms.Button
End Class
