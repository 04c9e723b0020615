<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmCategorie
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    Public ToolTip1 As System.Windows.Forms.ToolTip
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmbPercorsi As System.Windows.Forms.ComboBox
    Public WithEvents TxtNome As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmCategorie))
    Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
    Me.CmdAnnulla = New System.Windows.Forms.Button()
    Me.CmdOk = New System.Windows.Forms.Button()
    Me.CmbPercorsi = New System.Windows.Forms.ComboBox()
    Me.TxtNome = New System.Windows.Forms.TextBox()
    Me.Label2 = New System.Windows.Forms.Label()
    Me.Label1 = New System.Windows.Forms.Label()
    Me.chkUseText = New System.Windows.Forms.CheckBox()
    Me.SuspendLayout()
    '
    'CmdAnnulla
    '
    Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
    Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdAnnulla.Location = New System.Drawing.Point(270, 65)
    Me.CmdAnnulla.Name = "CmdAnnulla"
    Me.CmdAnnulla.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdAnnulla.Size = New System.Drawing.Size(73, 25)
    Me.CmdAnnulla.TabIndex = 5
    Me.CmdAnnulla.Text = "&Annulla"
    Me.CmdAnnulla.UseVisualStyleBackColor = False
    '
    'CmdOk
    '
    Me.CmdOk.BackColor = System.Drawing.SystemColors.Control
    Me.CmdOk.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
    Me.CmdOk.Location = New System.Drawing.Point(191, 65)
    Me.CmdOk.Name = "CmdOk"
    Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmdOk.Size = New System.Drawing.Size(73, 25)
    Me.CmdOk.TabIndex = 4
    Me.CmdOk.Text = "&Ok"
    Me.CmdOk.UseVisualStyleBackColor = False
    '
    'CmbPercorsi
    '
    Me.CmbPercorsi.BackColor = System.Drawing.SystemColors.Window
    Me.CmbPercorsi.Cursor = System.Windows.Forms.Cursors.Default
    Me.CmbPercorsi.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
    Me.CmbPercorsi.ForeColor = System.Drawing.SystemColors.WindowText
    Me.CmbPercorsi.Location = New System.Drawing.Point(112, 32)
    Me.CmbPercorsi.Name = "CmbPercorsi"
    Me.CmbPercorsi.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.CmbPercorsi.Size = New System.Drawing.Size(231, 21)
    Me.CmbPercorsi.TabIndex = 2
    '
    'TxtNome
    '
    Me.TxtNome.AcceptsReturn = True
    Me.TxtNome.BackColor = System.Drawing.SystemColors.Window
    Me.TxtNome.Cursor = System.Windows.Forms.Cursors.IBeam
    Me.TxtNome.ForeColor = System.Drawing.SystemColors.WindowText
    Me.TxtNome.Location = New System.Drawing.Point(112, 8)
    Me.TxtNome.MaxLength = 0
    Me.TxtNome.Name = "TxtNome"
    Me.TxtNome.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.TxtNome.Size = New System.Drawing.Size(231, 20)
    Me.TxtNome.TabIndex = 1
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.SystemColors.Control
    Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label2.Location = New System.Drawing.Point(24, 32)
    Me.Label2.Name = "Label2"
    Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label2.Size = New System.Drawing.Size(81, 17)
    Me.Label2.TabIndex = 3
    Me.Label2.Text = "Percorso"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.SystemColors.Control
    Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
    Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
    Me.Label1.Location = New System.Drawing.Point(27, 8)
    Me.Label1.Name = "Label1"
    Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.Label1.Size = New System.Drawing.Size(78, 20)
    Me.Label1.TabIndex = 0
    Me.Label1.Text = "Nome"
    '
    'chkUseText
    '
    Me.chkUseText.AutoSize = True
    Me.chkUseText.Location = New System.Drawing.Point(27, 65)
    Me.chkUseText.Name = "chkUseText"
    Me.chkUseText.Size = New System.Drawing.Size(121, 17)
    Me.chkUseText.TabIndex = 6
    Me.chkUseText.Text = "Descrizione testuale"
    Me.chkUseText.UseVisualStyleBackColor = True
    '
    'FrmCategorie
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
    Me.BackColor = System.Drawing.SystemColors.Control
    Me.ClientSize = New System.Drawing.Size(350, 96)
    Me.Controls.Add(Me.chkUseText)
    Me.Controls.Add(Me.CmdAnnulla)
    Me.Controls.Add(Me.CmdOk)
    Me.Controls.Add(Me.CmbPercorsi)
    Me.Controls.Add(Me.TxtNome)
    Me.Controls.Add(Me.Label2)
    Me.Controls.Add(Me.Label1)
    Me.Cursor = System.Windows.Forms.Cursors.Default
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.Location = New System.Drawing.Point(3, 22)
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "FrmCategorie"
    Me.RightToLeft = System.Windows.Forms.RightToLeft.No
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "Editor Categorie"
    Me.ResumeLayout(False)
    Me.PerformLayout()

  End Sub
  Friend WithEvents chkUseText As System.Windows.Forms.CheckBox

End Class
