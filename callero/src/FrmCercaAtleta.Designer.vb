<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCercaAtleta
    Inherits System.Windows.Forms.Form

    'Form reimposta il dispose per pulire l'elenco dei componenti.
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

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtCalleRo As System.Windows.Forms.TextBox
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCercaAtleta))
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtCalleRo = New System.Windows.Forms.TextBox
        Me.TxtSocieta = New System.Windows.Forms.TextBox
        Me.TxtNome = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblPettorale = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtPettorale = New System.Windows.Forms.TextBox
        Me.txtCategoria = New System.Windows.Forms.TextBox
        Me.cmdModifica = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(8, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 13)
        Me.Label2.TabIndex = 1
        Me.Label2.Text = "CalleRo"
        '
        'txtCalleRo
        '
        Me.txtCalleRo.Enabled = False
        Me.txtCalleRo.Location = New System.Drawing.Point(99, 12)
        Me.txtCalleRo.Name = "txtCalleRo"
        Me.txtCalleRo.Size = New System.Drawing.Size(94, 20)
        Me.txtCalleRo.TabIndex = 0
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.SystemColors.Window
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(99, 110)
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
        Me.TxtNome.Location = New System.Drawing.Point(99, 80)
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
        Me.Label4.Location = New System.Drawing.Point(8, 143)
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
        Me.lblPettorale.Location = New System.Drawing.Point(8, 51)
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
        Me.Label5.Location = New System.Drawing.Point(8, 113)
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
        Me.Label6.Location = New System.Drawing.Point(8, 83)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(81, 17)
        Me.Label6.TabIndex = 30
        Me.Label6.Text = "Nome"
        '
        'txtPettorale
        '
        Me.txtPettorale.Location = New System.Drawing.Point(99, 48)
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
        Me.txtCategoria.Location = New System.Drawing.Point(99, 140)
        Me.txtCategoria.MaxLength = 0
        Me.txtCategoria.Name = "txtCategoria"
        Me.txtCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtCategoria.Size = New System.Drawing.Size(176, 20)
        Me.txtCategoria.TabIndex = 8
        '
        'cmdModifica
        '
        Me.cmdModifica.Location = New System.Drawing.Point(295, 137)
        Me.cmdModifica.Name = "cmdModifica"
        Me.cmdModifica.Size = New System.Drawing.Size(75, 23)
        Me.cmdModifica.TabIndex = 9
        Me.cmdModifica.Text = "&Modifica"
        Me.cmdModifica.UseVisualStyleBackColor = True
        '
        'FrmCercaAtleta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(386, 175)
        Me.Controls.Add(Me.cmdModifica)
        Me.Controls.Add(Me.txtCategoria)
        Me.Controls.Add(Me.txtPettorale)
        Me.Controls.Add(Me.TxtSocieta)
        Me.Controls.Add(Me.TxtNome)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblPettorale)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtCalleRo)
        Me.Controls.Add(Me.Label2)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmCercaAtleta"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Seleziona Atleta"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
    Public WithEvents TxtNome As System.Windows.Forms.TextBox
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents lblPettorale As System.Windows.Forms.Label
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtPettorale As System.Windows.Forms.TextBox
    Public WithEvents txtCategoria As System.Windows.Forms.TextBox
    Friend WithEvents cmdModifica As System.Windows.Forms.Button
End Class
