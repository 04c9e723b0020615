<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMonitor
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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
    'Può essere modificata in  Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMonitor))
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblNome = New System.Windows.Forms.Label()
        Me.lblSocieta = New System.Windows.Forms.Label()
        Me.lblTempo = New System.Windows.Forms.Label()
        Me.lblSituazioneOK = New System.Windows.Forms.Label()
        Me.lblErrore = New System.Windows.Forms.Label()
        Me.lblNoleggio = New System.Windows.Forms.Label()
        Me.lblStatoStazione = New System.Windows.Forms.Label()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.UCSemaforo = New Obterex.CReader.UCSemaforo()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.PictureBox1.Image = My.Resources.Resources.LogoObterex
        Me.PictureBox1.Location = New System.Drawing.Point(595, 399)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(189, 42)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 0
        Me.PictureBox1.TabStop = False
        '
        'lblNome
        '
        Me.lblNome.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNome.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNome.Location = New System.Drawing.Point(-2, 36)
        Me.lblNome.Name = "lblNome"
        Me.lblNome.Size = New System.Drawing.Size(786, 72)
        Me.lblNome.TabIndex = 1
        Me.lblNome.Text = "1000 - COGNOME NOME"
        Me.lblNome.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSocieta
        '
        Me.lblSocieta.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSocieta.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSocieta.Location = New System.Drawing.Point(-2, 108)
        Me.lblSocieta.Name = "lblSocieta"
        Me.lblSocieta.Size = New System.Drawing.Size(786, 72)
        Me.lblSocieta.TabIndex = 2
        Me.lblSocieta.Text = "0200 - SOCIETA'"
        Me.lblSocieta.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTempo
        '
        Me.lblTempo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblTempo.Font = New System.Drawing.Font("Arial", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTempo.Location = New System.Drawing.Point(2, 180)
        Me.lblTempo.Name = "lblTempo"
        Me.lblTempo.Size = New System.Drawing.Size(782, 72)
        Me.lblTempo.TabIndex = 3
        Me.lblTempo.Text = "TIME: 00:00:00   POS 10/10"
        Me.lblTempo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblSituazioneOK
        '
        Me.lblSituazioneOK.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblSituazioneOK.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSituazioneOK.ForeColor = System.Drawing.Color.Green
        Me.lblSituazioneOK.Location = New System.Drawing.Point(-2, 252)
        Me.lblSituazioneOK.Name = "lblSituazioneOK"
        Me.lblSituazioneOK.Size = New System.Drawing.Size(786, 72)
        Me.lblSituazioneOK.TabIndex = 4
        Me.lblSituazioneOK.Text = "CL - CLASSIFICATO"
        Me.lblSituazioneOK.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblErrore
        '
        Me.lblErrore.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblErrore.Font = New System.Drawing.Font("Arial", 26.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblErrore.ForeColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblErrore.Location = New System.Drawing.Point(-3, 252)
        Me.lblErrore.Name = "lblErrore"
        Me.lblErrore.Size = New System.Drawing.Size(786, 72)
        Me.lblErrore.TabIndex = 5
        Me.lblErrore.Text = "PE - PUNZONATURA ERRATA"
        Me.lblErrore.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNoleggio
        '
        Me.lblNoleggio.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblNoleggio.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNoleggio.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.lblNoleggio.Location = New System.Drawing.Point(4, 324)
        Me.lblNoleggio.Name = "lblNoleggio"
        Me.lblNoleggio.Size = New System.Drawing.Size(778, 35)
        Me.lblNoleggio.TabIndex = 6
        Me.lblNoleggio.Text = "NOLEGGIO"
        Me.lblNoleggio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStatoStazione
        '
        Me.lblStatoStazione.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblStatoStazione.Font = New System.Drawing.Font("Arial", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStatoStazione.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.lblStatoStazione.Location = New System.Drawing.Point(191, 399)
        Me.lblStatoStazione.Name = "lblStatoStazione"
        Me.lblStatoStazione.Size = New System.Drawing.Size(398, 42)
        Me.lblStatoStazione.TabIndex = 14
        Me.lblStatoStazione.Text = "NOLEGGIO"
        Me.lblStatoStazione.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer1
        '
        Me.Timer1.Interval = 15000
        '
        'UCSemaforo
        '
        Me.UCSemaforo.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.UCSemaforo.BackColor = System.Drawing.SystemColors.Control
        Me.UCSemaforo.Location = New System.Drawing.Point(9, 392)
        Me.UCSemaforo.Margin = New System.Windows.Forms.Padding(0)
        Me.UCSemaforo.Name = "UCSemaforo"
        Me.UCSemaforo.Size = New System.Drawing.Size(120, 40)
        Me.UCSemaforo.TabIndex = 13
        '
        'frmMonitor
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(784, 441)
        Me.Controls.Add(Me.lblStatoStazione)
        Me.Controls.Add(Me.UCSemaforo)
        Me.Controls.Add(Me.lblNoleggio)
        Me.Controls.Add(Me.lblErrore)
        Me.Controls.Add(Me.lblSituazioneOK)
        Me.Controls.Add(Me.lblTempo)
        Me.Controls.Add(Me.lblSocieta)
        Me.Controls.Add(Me.lblNome)
        Me.Controls.Add(Me.PictureBox1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMonitor"
        Me.Text = "Obterex Reader"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblNome As System.Windows.Forms.Label
    Friend WithEvents lblSocieta As System.Windows.Forms.Label
    Friend WithEvents lblTempo As System.Windows.Forms.Label
    Friend WithEvents lblSituazioneOK As System.Windows.Forms.Label
    Friend WithEvents lblErrore As System.Windows.Forms.Label
    Friend WithEvents lblNoleggio As System.Windows.Forms.Label
    Friend WithEvents UCSemaforo As Obterex.CReader.UCSemaforo
    Friend WithEvents lblStatoStazione As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
End Class
