<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModifica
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmModifica))
        Me.lblNuovaCard = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtNuovaCard = New System.Windows.Forms.TextBox()
        Me.TxtSocieta = New System.Windows.Forms.TextBox()
        Me.TxtNome = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lblPettorale = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtCardAttuale = New System.Windows.Forms.TextBox()
        Me.txtPettorale = New System.Windows.Forms.TextBox()
        Me.txtCategoria = New System.Windows.Forms.TextBox()
        Me.cmdModifica = New System.Windows.Forms.Button()
        Me.lblNuovaCategoria = New System.Windows.Forms.Label()
        Me.cmbNuovaCategoria = New System.Windows.Forms.ComboBox()
        Me.cmdStampaLoStesso = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.SuspendLayout()
        '
        'lblNuovaCard
        '
        Me.lblNuovaCard.AutoSize = True
        Me.lblNuovaCard.Location = New System.Drawing.Point(13, 12)
        Me.lblNuovaCard.Name = "lblNuovaCard"
        Me.lblNuovaCard.Size = New System.Drawing.Size(64, 13)
        Me.lblNuovaCard.TabIndex = 0
        Me.lblNuovaCard.Text = "Nuova Card"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(188, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "CalleRo"
        '
        'txtNuovaCard
        '
        Me.txtNuovaCard.Location = New System.Drawing.Point(103, 9)
        Me.txtNuovaCard.Name = "txtNuovaCard"
        Me.txtNuovaCard.Size = New System.Drawing.Size(94, 20)
        Me.txtNuovaCard.TabIndex = 0
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(103, 120)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(271, 20)
        Me.TxtSocieta.TabIndex = 7
        '
        'TxtNome
        '
        Me.TxtNome.AcceptsReturn = True
        Me.TxtNome.BackColor = System.Drawing.SystemColors.Window
        Me.TxtNome.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNome.Location = New System.Drawing.Point(103, 90)
        Me.TxtNome.MaxLength = 0
        Me.TxtNome.Name = "TxtNome"
        Me.TxtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtNome.Size = New System.Drawing.Size(271, 20)
        Me.TxtNome.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(12, 153)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(65, 17)
        Me.Label4.TabIndex = 33
        Me.Label4.Text = "Categoria"
        '
        'lblPettorale
        '
        Me.lblPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.lblPettorale.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblPettorale.Location = New System.Drawing.Point(12, 63)
        Me.lblPettorale.Name = "lblPettorale"
        Me.lblPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblPettorale.Size = New System.Drawing.Size(65, 17)
        Me.lblPettorale.TabIndex = 32
        Me.lblPettorale.Text = "Pettorale"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(12, 123)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(49, 17)
        Me.Label5.TabIndex = 31
        Me.Label5.Text = "Società"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(12, 93)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Nome"
        '
        'txtCardAttuale
        '
        Me.txtCardAttuale.Location = New System.Drawing.Point(232, 60)
        Me.txtCardAttuale.Name = "txtCardAttuale"
        Me.txtCardAttuale.Size = New System.Drawing.Size(94, 20)
        Me.txtCardAttuale.TabIndex = 5
        '
        'txtPettorale
        '
        Me.txtPettorale.Location = New System.Drawing.Point(103, 60)
        Me.txtPettorale.Name = "txtPettorale"
        Me.txtPettorale.Size = New System.Drawing.Size(64, 20)
        Me.txtPettorale.TabIndex = 4
        '
        'txtCategoria
        '
        Me.txtCategoria.AcceptsReturn = True
        Me.txtCategoria.BackColor = System.Drawing.SystemColors.Window
        Me.txtCategoria.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCategoria.Enabled = False
        Me.txtCategoria.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCategoria.Location = New System.Drawing.Point(103, 150)
        Me.txtCategoria.MaxLength = 0
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCategoria.Size = New System.Drawing.Size(176, 20)
        Me.txtCategoria.TabIndex = 8
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(299, 147)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(75, 23)
        Me.cmdModifica.TabIndex = 9
        Me.cmdModifica.Text = "&Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'lblNuovaCategoria
        '
        Me.lblNuovaCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.lblNuovaCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblNuovaCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblNuovaCategoria.Location = New System.Drawing.Point(12, 34)
        Me.lblNuovaCategoria.Name = "lblNuovaCategoria"
        Me.lblNuovaCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblNuovaCategoria.Size = New System.Drawing.Size(65, 17)
        Me.lblNuovaCategoria.TabIndex = 38
        Me.lblNuovaCategoria.Text = "Categoria"
        '
        'cmbNuovaCategoria
        '
        Me.cmbNuovaCategoria.FormattingEnabled = True
        Me.cmbNuovaCategoria.Location = New System.Drawing.Point(103, 35)
        Me.cmbNuovaCategoria.Name = "cmbNuovaCategoria"
        Me.cmbNuovaCategoria.Size = New System.Drawing.Size(204, 21)
        Me.cmbNuovaCategoria.TabIndex = 2
        '
        'cmdStampaLoStesso
        '
        Me.cmdStampaLoStesso.Image = CType(resources.GetObject("cmdStampaLoStesso.Image"), System.Drawing.Image)
        Me.cmdStampaLoStesso.Location = New System.Drawing.Point(346, 2)
        Me.cmdStampaLoStesso.Name = "cmdStampaLoStesso"
        Me.cmdStampaLoStesso.Size = New System.Drawing.Size(28, 27)
        Me.cmdStampaLoStesso.TabIndex = 39
        Me.ToolTip1.SetToolTip(Me.cmdStampaLoStesso, "Stampa split lo stesso")
        Me.cmdStampaLoStesso.UseVisualStyleBackColor = True
        Me.cmdStampaLoStesso.Visible = False
        '
        'frmModifica
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 180)
        Me.Controls.Add(Me.cmdStampaLoStesso)
        Me.Controls.Add(Me.cmbNuovaCategoria)
        Me.Controls.Add(Me.lblNuovaCategoria)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.txtCategoria)
        Me.Controls.Add(Me.txtPettorale)
        Me.Controls.Add(Me.txtCardAttuale)
        Me.Controls.Add(Me.TxtSocieta)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblPettorale)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtNuovaCard)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblNuovaCard)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModifica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica Card"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblNuovaCard As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtNuovaCard As System.Windows.Forms.TextBox
    Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
    Public WithEvents TxtNome As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblPettorale As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtCardAttuale As System.Windows.Forms.TextBox
    Friend WithEvents txtPettorale As System.Windows.Forms.TextBox
    Public WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
    Public WithEvents lblNuovaCategoria As System.Windows.Forms.Label
    Friend WithEvents cmbNuovaCategoria As System.Windows.Forms.ComboBox
    Friend WithEvents cmdStampaLoStesso As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
End Class
