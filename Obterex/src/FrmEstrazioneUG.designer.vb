<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEstrazioneUG
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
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

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEstrazioneUG))
    Me.cmdAggiorna = New System.Windows.Forms.Button()
    Me.cmdOk = New System.Windows.Forms.Button()
    Me.cmdAnnulla = New System.Windows.Forms.Button()
    Me.Button1 = New System.Windows.Forms.Button()
    Me.opt2Livello = New System.Windows.Forms.RadioButton()
    Me.opt3Livello = New System.Windows.Forms.RadioButton()
    Me.cmdStampaElenco = New System.Windows.Forms.Button()
    Me.cmdStampaGiuria = New System.Windows.Forms.Button()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.txtTessera1 = New System.Windows.Forms.TextBox()
    Me.txtNome1 = New System.Windows.Forms.TextBox()
    Me.txtNome2 = New System.Windows.Forms.TextBox()
    Me.txtTessera2 = New System.Windows.Forms.TextBox()
    Me.txtNome3 = New System.Windows.Forms.TextBox()
    Me.txtTessera3 = New System.Windows.Forms.TextBox()
    Me.txtNome4 = New System.Windows.Forms.TextBox()
    Me.txtTessera4 = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.txtNome5 = New System.Windows.Forms.TextBox()
    Me.txtTessera5 = New System.Windows.Forms.TextBox()
    Me.SuspendLayout()
    '
    'cmdAggiorna
    '
    Me.cmdAggiorna.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdAggiorna.Location = New System.Drawing.Point(418, 4)
    Me.cmdAggiorna.Name = "cmdAggiorna"
    Me.cmdAggiorna.Size = New System.Drawing.Size(108, 43)
    Me.cmdAggiorna.TabIndex = 21
    Me.cmdAggiorna.Text = "Aggiorna Elenco da Internet"
    Me.cmdAggiorna.UseVisualStyleBackColor = True
    '
    'cmdOk
    '
    Me.cmdOk.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdOk.Location = New System.Drawing.Point(418, 171)
    Me.cmdOk.Name = "cmdOk"
    Me.cmdOk.Size = New System.Drawing.Size(108, 30)
    Me.cmdOk.TabIndex = 30
    Me.cmdOk.Text = "Ok"
    Me.cmdOk.UseVisualStyleBackColor = True
    '
    'cmdAnnulla
    '
    Me.cmdAnnulla.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdAnnulla.Location = New System.Drawing.Point(418, 207)
    Me.cmdAnnulla.Name = "cmdAnnulla"
    Me.cmdAnnulla.Size = New System.Drawing.Size(108, 30)
    Me.cmdAnnulla.TabIndex = 31
    Me.cmdAnnulla.Text = "Annulla"
    Me.cmdAnnulla.UseVisualStyleBackColor = True
    '
    'Button1
    '
    Me.Button1.Location = New System.Drawing.Point(13, 12)
    Me.Button1.Name = "Button1"
    Me.Button1.Size = New System.Drawing.Size(126, 35)
    Me.Button1.TabIndex = 10
    Me.Button1.Text = "Estrai Giuria"
    Me.Button1.UseVisualStyleBackColor = True
    '
    'opt2Livello
    '
    Me.opt2Livello.AutoSize = True
    Me.opt2Livello.Checked = True
    Me.opt2Livello.Location = New System.Drawing.Point(157, 21)
    Me.opt2Livello.Name = "opt2Livello"
    Me.opt2Livello.Size = New System.Drawing.Size(68, 17)
    Me.opt2Livello.TabIndex = 11
    Me.opt2Livello.TabStop = True
    Me.opt2Livello.Text = "2° Livello"
    Me.opt2Livello.UseVisualStyleBackColor = True
    '
    'opt3Livello
    '
    Me.opt3Livello.AutoSize = True
    Me.opt3Livello.Location = New System.Drawing.Point(247, 21)
    Me.opt3Livello.Name = "opt3Livello"
    Me.opt3Livello.Size = New System.Drawing.Size(68, 17)
    Me.opt3Livello.TabIndex = 12
    Me.opt3Livello.Text = "3° Livello"
    Me.opt3Livello.UseVisualStyleBackColor = True
    '
    'cmdStampaElenco
    '
    Me.cmdStampaElenco.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdStampaElenco.Location = New System.Drawing.Point(418, 53)
    Me.cmdStampaElenco.Name = "cmdStampaElenco"
    Me.cmdStampaElenco.Size = New System.Drawing.Size(108, 38)
    Me.cmdStampaElenco.TabIndex = 22
    Me.cmdStampaElenco.Text = "Stampa Elenco Iscritti"
    Me.cmdStampaElenco.UseVisualStyleBackColor = True
    '
    'cmdStampaGiuria
    '
    Me.cmdStampaGiuria.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
    Me.cmdStampaGiuria.Location = New System.Drawing.Point(418, 96)
    Me.cmdStampaGiuria.Name = "cmdStampaGiuria"
    Me.cmdStampaGiuria.Size = New System.Drawing.Size(108, 38)
    Me.cmdStampaGiuria.TabIndex = 23
    Me.cmdStampaGiuria.Text = "Stampa Giuria"
    Me.cmdStampaGiuria.UseVisualStyleBackColor = True
    '
    'Label1
    '
    Me.Label1.AutoSize = True
    Me.Label1.Location = New System.Drawing.Point(24, 61)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(34, 13)
    Me.Label1.TabIndex = 10
    Me.Label1.Text = "Giuria"
    '
    'txtTessera1
    '
    Me.txtTessera1.Location = New System.Drawing.Point(27, 78)
    Me.txtTessera1.Name = "txtTessera1"
    Me.txtTessera1.Size = New System.Drawing.Size(66, 20)
    Me.txtTessera1.TabIndex = 13
    '
    'txtNome1
    '
    Me.txtNome1.Enabled = False
    Me.txtNome1.Location = New System.Drawing.Point(109, 79)
    Me.txtNome1.Name = "txtNome1"
    Me.txtNome1.Size = New System.Drawing.Size(285, 20)
    Me.txtNome1.TabIndex = 12
    '
    'txtNome2
    '
    Me.txtNome2.Enabled = False
    Me.txtNome2.Location = New System.Drawing.Point(109, 106)
    Me.txtNome2.Name = "txtNome2"
    Me.txtNome2.Size = New System.Drawing.Size(285, 20)
    Me.txtNome2.TabIndex = 14
    '
    'txtTessera2
    '
    Me.txtTessera2.Location = New System.Drawing.Point(27, 105)
    Me.txtTessera2.Name = "txtTessera2"
    Me.txtTessera2.Size = New System.Drawing.Size(66, 20)
    Me.txtTessera2.TabIndex = 14
    '
    'txtNome3
    '
    Me.txtNome3.Enabled = False
    Me.txtNome3.Location = New System.Drawing.Point(109, 132)
    Me.txtNome3.Name = "txtNome3"
    Me.txtNome3.Size = New System.Drawing.Size(285, 20)
    Me.txtNome3.TabIndex = 16
    '
    'txtTessera3
    '
    Me.txtTessera3.Location = New System.Drawing.Point(27, 131)
    Me.txtTessera3.Name = "txtTessera3"
    Me.txtTessera3.Size = New System.Drawing.Size(66, 20)
    Me.txtTessera3.TabIndex = 15
    '
    'txtNome4
    '
    Me.txtNome4.Enabled = False
    Me.txtNome4.Location = New System.Drawing.Point(109, 184)
    Me.txtNome4.Name = "txtNome4"
    Me.txtNome4.Size = New System.Drawing.Size(285, 20)
    Me.txtNome4.TabIndex = 18
    '
    'txtTessera4
    '
    Me.txtTessera4.Location = New System.Drawing.Point(27, 183)
    Me.txtTessera4.Name = "txtTessera4"
    Me.txtTessera4.Size = New System.Drawing.Size(66, 20)
    Me.txtTessera4.TabIndex = 16
    '
    'Label2
    '
    Me.Label2.AutoSize = True
    Me.Label2.Location = New System.Drawing.Point(24, 162)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(43, 13)
    Me.Label2.TabIndex = 19
    Me.Label2.Text = "Riserve"
    '
    'txtNome5
    '
    Me.txtNome5.Enabled = False
    Me.txtNome5.Location = New System.Drawing.Point(109, 210)
    Me.txtNome5.Name = "txtNome5"
    Me.txtNome5.Size = New System.Drawing.Size(285, 20)
    Me.txtNome5.TabIndex = 21
    '
    'txtTessera5
    '
    Me.txtTessera5.Location = New System.Drawing.Point(27, 209)
    Me.txtTessera5.Name = "txtTessera5"
    Me.txtTessera5.Size = New System.Drawing.Size(66, 20)
    Me.txtTessera5.TabIndex = 17
    '
    'FrmEstrazioneUG
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.ClientSize = New System.Drawing.Size(538, 253)
    Me.Controls.Add(Me.txtNome5)
    Me.Controls.Add(Me.txtTessera5)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.txtNome4)
    Me.Controls.Add(Me.txtTessera4)
    Me.Controls.Add(Me.txtNome3)
    Me.Controls.Add(Me.txtTessera3)
    Me.Controls.Add(Me.txtNome2)
    Me.Controls.Add(Me.txtTessera2)
    Me.Controls.Add(Me.txtNome1)
    Me.Controls.Add(Me.txtTessera1)
    Me.Controls.Add(Me.Label1)
    Me.Controls.Add(Me.cmdStampaGiuria)
    Me.Controls.Add(Me.cmdStampaElenco)
    Me.Controls.Add(Me.opt3Livello)
    Me.Controls.Add(Me.opt2Livello)
    Me.Controls.Add(Me.Button1)
    Me.Controls.Add(Me.cmdAnnulla)
    Me.Controls.Add(Me.cmdOk)
    Me.Controls.Add(Me.cmdAggiorna)
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Name = "FrmEstrazioneUG"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Estrazione Ufficiali di Gara"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents cmdAggiorna As System.Windows.Forms.Button
  Friend WithEvents cmdOk As System.Windows.Forms.Button
  Friend WithEvents cmdAnnulla As System.Windows.Forms.Button
  Friend WithEvents Button1 As System.Windows.Forms.Button
  Friend WithEvents opt2Livello As System.Windows.Forms.RadioButton
  Friend WithEvents opt3Livello As System.Windows.Forms.RadioButton
  Friend WithEvents cmdStampaElenco As System.Windows.Forms.Button
  Friend WithEvents cmdStampaGiuria As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents txtTessera1 As System.Windows.Forms.TextBox
  Friend WithEvents txtNome1 As System.Windows.Forms.TextBox
  Friend WithEvents txtNome2 As System.Windows.Forms.TextBox
  Friend WithEvents txtTessera2 As System.Windows.Forms.TextBox
  Friend WithEvents txtNome3 As System.Windows.Forms.TextBox
  Friend WithEvents txtTessera3 As System.Windows.Forms.TextBox
  Friend WithEvents txtNome4 As System.Windows.Forms.TextBox
  Friend WithEvents txtTessera4 As System.Windows.Forms.TextBox
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents txtNome5 As System.Windows.Forms.TextBox
  Friend WithEvents txtTessera5 As System.Windows.Forms.TextBox
End Class
