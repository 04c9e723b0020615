<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmObterexLiveMD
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
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmObterexLiveMD))
        Me.Evento = New System.Windows.Forms.Label()
        Me.txtEvento = New System.Windows.Forms.TextBox()
        Me.txtPassword = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.cmdPubblica = New System.Windows.Forms.Button()
        Me.cmdAnnulla = New System.Windows.Forms.Button()
        Me.chkPunti = New System.Windows.Forms.CheckBox()
        Me.chkCircuito = New System.Windows.Forms.CheckBox()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Evento
        '
        Me.Evento.AutoSize = True
        Me.Evento.Location = New System.Drawing.Point(12, 18)
        Me.Evento.Name = "Evento"
        Me.Evento.Size = New System.Drawing.Size(41, 13)
        Me.Evento.TabIndex = 6
        Me.Evento.Text = "Evento"
        '
        'txtEvento
        '
        Me.txtEvento.Location = New System.Drawing.Point(71, 15)
        Me.txtEvento.Name = "txtEvento"
        Me.txtEvento.Size = New System.Drawing.Size(80, 20)
        Me.txtEvento.TabIndex = 1
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(71, 41)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(80, 20)
        Me.txtPassword.TabIndex = 2
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(53, 13)
        Me.Label1.TabIndex = 103
        Me.Label1.Text = "Password"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(5, 77)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(48, 46)
        Me.PictureBox1.TabIndex = 105
        Me.PictureBox1.TabStop = False
        '
        'cmdPubblica
        '
        Me.cmdPubblica.Location = New System.Drawing.Point(219, 91)
        Me.cmdPubblica.Name = "cmdPubblica"
        Me.cmdPubblica.Size = New System.Drawing.Size(83, 23)
        Me.cmdPubblica.TabIndex = 106
        Me.cmdPubblica.Text = "Pubblica"
        Me.cmdPubblica.UseVisualStyleBackColor = True
        '
        'cmdAnnulla
        '
        Me.cmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.cmdAnnulla.Location = New System.Drawing.Point(130, 91)
        Me.cmdAnnulla.Name = "cmdAnnulla"
        Me.cmdAnnulla.Size = New System.Drawing.Size(83, 23)
        Me.cmdAnnulla.TabIndex = 107
        Me.cmdAnnulla.Text = "Esci"
        Me.cmdAnnulla.UseVisualStyleBackColor = True
        '
        'chkPunti
        '
        Me.chkPunti.AutoSize = True
        Me.chkPunti.Location = New System.Drawing.Point(186, 18)
        Me.chkPunti.Name = "chkPunti"
        Me.chkPunti.Size = New System.Drawing.Size(106, 17)
        Me.chkPunti.TabIndex = 3
        Me.chkPunti.Text = "Classifica a Punti"
        Me.chkPunti.UseVisualStyleBackColor = True
        '
        'chkCircuito
        '
        Me.chkCircuito.AutoSize = True
        Me.chkCircuito.Location = New System.Drawing.Point(186, 40)
        Me.chkCircuito.Name = "chkCircuito"
        Me.chkCircuito.Size = New System.Drawing.Size(61, 17)
        Me.chkCircuito.TabIndex = 4
        Me.chkCircuito.Text = "Circuito"
        Me.chkCircuito.UseVisualStyleBackColor = True
        '
        'frmObterexLiveMD
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(314, 122)
        Me.Controls.Add(Me.chkCircuito)
        Me.Controls.Add(Me.chkPunti)
        Me.Controls.Add(Me.cmdAnnulla)
        Me.Controls.Add(Me.cmdPubblica)
        Me.Controls.Add(Me.PictureBox1)
        Me.Controls.Add(Me.txtPassword)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtEvento)
        Me.Controls.Add(Me.Evento)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmObterexLiveMD"
        Me.Text = "Obterex Live"
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Evento As Label
    Friend WithEvents txtEvento As TextBox
    Friend WithEvents txtPassword As TextBox
    Friend WithEvents Label1 As Label
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents cmdPubblica As Button
    Friend WithEvents cmdAnnulla As Button
    Friend WithEvents chkPunti As CheckBox
    Friend WithEvents chkCircuito As CheckBox
End Class
