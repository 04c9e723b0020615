<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSelCategorie
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerNonUserCode()> _
    Public Sub New()
        MyBase.New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdAnnulla As System.Windows.Forms.Button
    Public WithEvents CmdOk As System.Windows.Forms.Button
    Public WithEvents CmbCategorie As System.Windows.Forms.ComboBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSelCategorie))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdAnnulla = New System.Windows.Forms.Button
        Me.CmdOk = New System.Windows.Forms.Button
        Me.CmbCategorie = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'CmdAnnulla
        '
        Me.CmdAnnulla.BackColor = System.Drawing.SystemColors.Control
        Me.CmdAnnulla.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdAnnulla.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.CmdAnnulla.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdAnnulla.Location = New System.Drawing.Point(236, 50)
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
        Me.CmdOk.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.CmdOk.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdOk.Location = New System.Drawing.Point(152, 50)
        Me.CmdOk.Name = "CmdOk"
        Me.CmdOk.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdOk.Size = New System.Drawing.Size(73, 25)
        Me.CmdOk.TabIndex = 4
        Me.CmdOk.Text = "&Ok"
        Me.CmdOk.UseVisualStyleBackColor = False
        '
        'CmbCategorie
        '
        Me.CmbCategorie.BackColor = System.Drawing.SystemColors.Window
        Me.CmbCategorie.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbCategorie.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbCategorie.ForeColor = System.Drawing.SystemColors.WindowText
        Me.CmbCategorie.Location = New System.Drawing.Point(78, 12)
        Me.CmbCategorie.Name = "CmbCategorie"
        Me.CmbCategorie.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmbCategorie.Size = New System.Drawing.Size(231, 21)
        Me.CmbCategorie.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(12, 15)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(81, 17)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Categorie"
        '
        'FrmSelCategorie
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(314, 83)
        Me.Controls.Add(Me.CmdAnnulla)
        Me.Controls.Add(Me.CmdOk)
        Me.Controls.Add(Me.CmbCategorie)
        Me.Controls.Add(Me.Label2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmSelCategorie"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Seleziona Categorie"
        Me.ResumeLayout(False)

    End Sub
End Class
