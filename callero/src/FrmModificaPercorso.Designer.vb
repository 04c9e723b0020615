<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmModificaPercorso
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmModificaPercorso))
        Me.Label2 = New System.Windows.Forms.Label
        Me.TxtSocieta = New System.Windows.Forms.TextBox
        Me.TxtNome = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPettorale = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCardAttuale = New System.Windows.Forms.TextBox
        Me.txtPettorale = New System.Windows.Forms.TextBox
        Me.txtCategoria = New System.Windows.Forms.TextBox
        Me.cmdModifica = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmdModificaProbabile = New System.Windows.Forms.Button
        Me.txtPercorsoSuggerito = New System.Windows.Forms.TextBox
        Me.cmbPercorso = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(190, 12)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "CalleRo"
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(103, 61)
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
        Me.TxtNome.Enabled = False
        Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtNome.Location = New System.Drawing.Point(103, 35)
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
        Me.Label4.Location = New System.Drawing.Point(16, 92)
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
        Me.lblPettorale.Location = New System.Drawing.Point(12, 12)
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
        Me.Label5.Location = New System.Drawing.Point(16, 64)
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
        Me.Label6.Location = New System.Drawing.Point(16, 38)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Nome"
        '
        'txtCardAttuale
        '
        Me.txtCardAttuale.Enabled = False
        Me.txtCardAttuale.Location = New System.Drawing.Point(229, 9)
        Me.txtCardAttuale.Name = "txtCardAttuale"
        Me.txtCardAttuale.Size = New System.Drawing.Size(94, 20)
        Me.txtCardAttuale.TabIndex = 5
        '
        'txtPettorale
        '
        Me.txtPettorale.Enabled = False
        Me.txtPettorale.Location = New System.Drawing.Point(103, 9)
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
        Me.txtCategoria.Location = New System.Drawing.Point(103, 87)
        Me.txtCategoria.MaxLength = 0
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCategoria.Size = New System.Drawing.Size(176, 20)
        Me.txtCategoria.TabIndex = 8
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(296, 164)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(75, 23)
        Me.cmdModifica.TabIndex = 53
        Me.cmdModifica.Text = "&Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(13, 169)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(49, 13)
        Me.Label1.TabIndex = 34
        Me.Label1.Text = "Percorso"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(13, 140)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(96, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "Probabile Percorso"
        '
        'cmdModificaProbabile
        '
        Me.cmdModificaProbabile.Enabled = False
        Me.cmdModificaProbabile.Location = New System.Drawing.Point(296, 135)
        Me.cmdModificaProbabile.Name = "cmdModificaProbabile"
        Me.cmdModificaProbabile.Size = New System.Drawing.Size(75, 23)
        Me.cmdModificaProbabile.TabIndex = 51
        Me.cmdModificaProbabile.Text = "Modifica"
        Me.cmdModificaProbabile.UseVisualStyleBackColor = True
        '
        'txtPercorsoSuggerito
        '
        Me.txtPercorsoSuggerito.AcceptsReturn = True
        Me.txtPercorsoSuggerito.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercorsoSuggerito.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercorsoSuggerito.Enabled = False
        Me.txtPercorsoSuggerito.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPercorsoSuggerito.Location = New System.Drawing.Point(114, 137)
        Me.txtPercorsoSuggerito.MaxLength = 0
        Me.txtPercorsoSuggerito.Name = "txtPercorsoSuggerito"
        Me.txtPercorsoSuggerito.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercorsoSuggerito.Size = New System.Drawing.Size(176, 20)
        Me.txtPercorsoSuggerito.TabIndex = 50
        '
        'cmbPercorso
        '
        Me.cmbPercorso.FormattingEnabled = True
        Me.cmbPercorso.Location = New System.Drawing.Point(114, 164)
        Me.cmbPercorso.Name = "cmbPercorso"
        Me.cmbPercorso.Size = New System.Drawing.Size(176, 21)
        Me.cmbPercorso.TabIndex = 54
        '
        'FrmModificaPercorso
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 199)
        Me.Controls.Add(Me.cmbPercorso)
        Me.Controls.Add(Me.txtPercorsoSuggerito)
        Me.Controls.Add(Me.cmdModificaProbabile)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.Label1)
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
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmModificaPercorso"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Modifica Percorso"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmdModificaProbabile As System.Windows.Forms.Button
    Public WithEvents txtPercorsoSuggerito As System.Windows.Forms.TextBox
    Friend WithEvents cmbPercorso As System.Windows.Forms.ComboBox
End Class
