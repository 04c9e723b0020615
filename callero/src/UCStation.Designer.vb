<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class UCStation
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    Public ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents FrecciaDOWN As System.Windows.Forms.PictureBox
    Friend WithEvents FrecciaUP As System.Windows.Forms.PictureBox
    Friend WithEvents _LedGiallo_1 As System.Windows.Forms.PictureBox
    Friend WithEvents _LedGiallo_0 As System.Windows.Forms.PictureBox
    Friend WithEvents _LedRosso_0 As System.Windows.Forms.PictureBox
    Friend WithEvents _LedRosso_1 As System.Windows.Forms.PictureBox
    Friend WithEvents Card As System.Windows.Forms.PictureBox
    Friend WithEvents _LedVerde_0 As System.Windows.Forms.PictureBox
    Friend WithEvents _LedVerde_1 As System.Windows.Forms.PictureBox
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(UCStation))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.FrecciaDOWN = New System.Windows.Forms.PictureBox()
        Me.FrecciaUP = New System.Windows.Forms.PictureBox()
        Me._LedGiallo_1 = New System.Windows.Forms.PictureBox()
        Me._LedGiallo_0 = New System.Windows.Forms.PictureBox()
        Me._LedRosso_0 = New System.Windows.Forms.PictureBox()
        Me._LedRosso_1 = New System.Windows.Forms.PictureBox()
        Me.Card = New System.Windows.Forms.PictureBox()
        Me._LedVerde_0 = New System.Windows.Forms.PictureBox()
        Me._LedVerde_1 = New System.Windows.Forms.PictureBox()
        CType(Me.FrecciaDOWN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.FrecciaUP, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LedGiallo_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LedGiallo_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LedRosso_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LedRosso_1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Card, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LedVerde_0, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me._LedVerde_1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'FrecciaDOWN
        '
        Me.FrecciaDOWN.BackColor = System.Drawing.Color.Transparent
        Me.FrecciaDOWN.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrecciaDOWN.Image = CType(resources.GetObject("FrecciaDOWN.Image"), System.Drawing.Image)
        Me.FrecciaDOWN.Location = New System.Drawing.Point(X_ARROW, Y_ARROW)
        Me.FrecciaDOWN.Name = "FrecciaDOWN"
        Me.FrecciaDOWN.Size = New System.Drawing.Size(W_ARROW, 81)
        Me.FrecciaDOWN.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FrecciaDOWN.TabIndex = 0
        Me.FrecciaDOWN.TabStop = False
        '
        'FrecciaUP
        '
        Me.FrecciaUP.BackColor = System.Drawing.Color.Transparent
        Me.FrecciaUP.Cursor = System.Windows.Forms.Cursors.Default
        Me.FrecciaUP.Image = CType(resources.GetObject("FrecciaUP.Image"), System.Drawing.Image)
        Me.FrecciaUP.Location = New System.Drawing.Point(X_ARROW, Y_ARROW)
        Me.FrecciaUP.Name = "FrecciaUP"
        Me.FrecciaUP.Size = New System.Drawing.Size(W_ARROW, 81)
        Me.FrecciaUP.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.FrecciaUP.TabIndex = 1
        Me.FrecciaUP.TabStop = False
        '
        '_LedGiallo_1
        '
        Me._LedGiallo_1.BackColor = System.Drawing.Color.Transparent
        Me._LedGiallo_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LedGiallo_1.Image = CType(resources.GetObject("_LedGiallo_1.Image"), System.Drawing.Image)
        Me._LedGiallo_1.Location = New System.Drawing.Point(X_LED2, Y_LED2)
        Me._LedGiallo_1.Name = "_LedGiallo_1"
        Me._LedGiallo_1.Size = New System.Drawing.Size(22, 21)
        Me._LedGiallo_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._LedGiallo_1.TabIndex = 2
        Me._LedGiallo_1.TabStop = False
        '
        '_LedGiallo_0
        '
        Me._LedGiallo_0.BackColor = System.Drawing.Color.Transparent
        Me._LedGiallo_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LedGiallo_0.Image = CType(resources.GetObject("_LedGiallo_0.Image"), System.Drawing.Image)
        Me._LedGiallo_0.Location = New System.Drawing.Point(X_LED1, Y_LED1)
        Me._LedGiallo_0.Name = "_LedGiallo_0"
        Me._LedGiallo_0.Size = New System.Drawing.Size(22, 21)
        Me._LedGiallo_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._LedGiallo_0.TabIndex = 3
        Me._LedGiallo_0.TabStop = False
        '
        '_LedRosso_0
        '
        Me._LedRosso_0.BackColor = System.Drawing.Color.Transparent
        Me._LedRosso_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LedRosso_0.Image = CType(resources.GetObject("_LedRosso_0.Image"), System.Drawing.Image)
        Me._LedRosso_0.Location = New System.Drawing.Point(X_LED1, Y_LED1)
        Me._LedRosso_0.Name = "_LedRosso_0"
        Me._LedRosso_0.Size = New System.Drawing.Size(22, 21)
        Me._LedRosso_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._LedRosso_0.TabIndex = 4
        Me._LedRosso_0.TabStop = False
        '
        '_LedRosso_1
        '
        Me._LedRosso_1.BackColor = System.Drawing.Color.Transparent
        Me._LedRosso_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LedRosso_1.Image = CType(resources.GetObject("_LedRosso_1.Image"), System.Drawing.Image)
        Me._LedRosso_1.Location = New System.Drawing.Point(X_LED2, Y_LED2)
        Me._LedRosso_1.Name = "_LedRosso_1"
        Me._LedRosso_1.Size = New System.Drawing.Size(22, 21)
        Me._LedRosso_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._LedRosso_1.TabIndex = 5
        Me._LedRosso_1.TabStop = False
        '
        'Card
        '
        Me.Card.BackColor = System.Drawing.Color.Transparent
        Me.Card.Cursor = System.Windows.Forms.Cursors.Default
        Me.Card.Image = CType(resources.GetObject("Card.Image"), System.Drawing.Image)
        Me.Card.Location = New System.Drawing.Point(80, 3)
        Me.Card.Name = "Card"
        Me.Card.Size = New System.Drawing.Size(192, 137)
        Me.Card.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.Card.TabIndex = 6
        Me.Card.TabStop = False
        '
        '_LedVerde_0
        '
        Me._LedVerde_0.BackColor = System.Drawing.Color.Transparent
        Me._LedVerde_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._LedVerde_0.Image = CType(resources.GetObject("_LedVerde_0.Image"), System.Drawing.Image)
        Me._LedVerde_0.Location = New System.Drawing.Point(X_LED1, Y_LED1)
        Me._LedVerde_0.Name = "_LedVerde_0"
        Me._LedVerde_0.Size = New System.Drawing.Size(22, 21)
        Me._LedVerde_0.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._LedVerde_0.TabIndex = 7
        Me._LedVerde_0.TabStop = False
        '
        '_LedVerde_1
        '
        Me._LedVerde_1.BackColor = System.Drawing.Color.Transparent
        Me._LedVerde_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._LedVerde_1.Image = CType(resources.GetObject("_LedVerde_1.Image"), System.Drawing.Image)
        Me._LedVerde_1.Location = New System.Drawing.Point(X_LED2, Y_LED2)
        Me._LedVerde_1.Name = "_LedVerde_1"
        Me._LedVerde_1.Size = New System.Drawing.Size(22, 21)
        Me._LedVerde_1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me._LedVerde_1.TabIndex = 8
        Me._LedVerde_1.TabStop = False
        '
        'UCStation
        '
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.Controls.Add(Me.FrecciaDOWN)
        Me.Controls.Add(Me.FrecciaUP)
        Me.Controls.Add(Me._LedGiallo_1)
        Me.Controls.Add(Me._LedGiallo_0)
        Me.Controls.Add(Me._LedRosso_0)
        Me.Controls.Add(Me._LedRosso_1)
        Me.Controls.Add(Me.Card)
        Me.Controls.Add(Me._LedVerde_0)
        Me.Controls.Add(Me._LedVerde_1)
        Me.DoubleBuffered = True
        Me.Name = "UCStation"
        Me.Size = New System.Drawing.Size(W_STATION, H_STATION)
        CType(Me.FrecciaDOWN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.FrecciaUP, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LedGiallo_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LedGiallo_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LedRosso_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LedRosso_1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Card, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LedVerde_0, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me._LedVerde_1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
