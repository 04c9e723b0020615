<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEtichetteStaffetta
#Region "Windows Form Designer generated code "
    <System.Diagnostics.DebuggerNonUserCode()> Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents CmdStampa As System.Windows.Forms.Button
    Public WithEvents TxtPettoraleMax As System.Windows.Forms.TextBox
    Public WithEvents TxtPettoraleMin As System.Windows.Forms.TextBox
    Public WithEvents TxtSocieta As System.Windows.Forms.TextBox
    Public WithEvents CmdSocieta As System.Windows.Forms.Button
    Public WithEvents OptPettorale As System.Windows.Forms.RadioButton
    Public WithEvents OptSocieta As System.Windows.Forms.RadioButton
    Public WithEvents OptTutte As System.Windows.Forms.RadioButton
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents CartellaStampa As System.Windows.Forms.GroupBox
    Public WithEvents CmdEsci As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEtichetteStaffetta))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdStampa = New System.Windows.Forms.Button
        Me.CartellaStampa = New System.Windows.Forms.GroupBox
        Me.cmbCategoria = New System.Windows.Forms.ComboBox
        Me.optCategoria = New System.Windows.Forms.RadioButton
        Me.TxtPettoraleMax = New System.Windows.Forms.TextBox
        Me.TxtPettoraleMin = New System.Windows.Forms.TextBox
        Me.TxtSocieta = New System.Windows.Forms.TextBox
        Me.CmdSocieta = New System.Windows.Forms.Button
        Me.OptPettorale = New System.Windows.Forms.RadioButton
        Me.OptSocieta = New System.Windows.Forms.RadioButton
        Me.OptTutte = New System.Windows.Forms.RadioButton
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.CmdEsci = New System.Windows.Forms.Button
        Me.grpOrdine = New System.Windows.Forms.GroupBox
        Me.optOrdineCategoria = New System.Windows.Forms.RadioButton
        Me.optOrdineSocieta = New System.Windows.Forms.RadioButton
        Me.optOrdineTempo = New System.Windows.Forms.RadioButton
        Me.optOrdinePettorale = New System.Windows.Forms.RadioButton
        Me.CartellaStampa.SuspendLayout()
        Me.grpOrdine.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdStampa
        '
        Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStampa.Location = New System.Drawing.Point(384, 122)
        Me.CmdStampa.Name = "CmdStampa"
        Me.CmdStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdStampa.Size = New System.Drawing.Size(97, 25)
        Me.CmdStampa.TabIndex = 8
        Me.CmdStampa.Text = "&Stampa"
        Me.CmdStampa.UseVisualStyleBackColor = False
        '
        'CartellaStampa
        '
        Me.CartellaStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaStampa.Controls.Add(Me.cmbCategoria)
        Me.CartellaStampa.Controls.Add(Me.optCategoria)
        Me.CartellaStampa.Controls.Add(Me.TxtPettoraleMax)
        Me.CartellaStampa.Controls.Add(Me.TxtPettoraleMin)
        Me.CartellaStampa.Controls.Add(Me.TxtSocieta)
        Me.CartellaStampa.Controls.Add(Me.CmdSocieta)
        Me.CartellaStampa.Controls.Add(Me.OptPettorale)
        Me.CartellaStampa.Controls.Add(Me.OptSocieta)
        Me.CartellaStampa.Controls.Add(Me.OptTutte)
        Me.CartellaStampa.Controls.Add(Me.Label2)
        Me.CartellaStampa.Controls.Add(Me.Label1)
        Me.CartellaStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaStampa.Location = New System.Drawing.Point(3, 12)
        Me.CartellaStampa.Name = "CartellaStampa"
        Me.CartellaStampa.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaStampa.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaStampa.Size = New System.Drawing.Size(356, 119)
        Me.CartellaStampa.TabIndex = 3
        Me.CartellaStampa.TabStop = False
        Me.CartellaStampa.Text = "Opzioni di Stampa"
        '
        'cmbCategoria
        '
        Me.cmbCategoria.FormattingEnabled = True
        Me.cmbCategoria.Location = New System.Drawing.Point(90, 89)
        Me.cmbCategoria.Name = "cmbCategoria"
        Me.cmbCategoria.Size = New System.Drawing.Size(231, 21)
        Me.cmbCategoria.TabIndex = 21
        '
        'optCategoria
        '
        Me.optCategoria.BackColor = System.Drawing.SystemColors.Control
        Me.optCategoria.Cursor = System.Windows.Forms.Cursors.Default
        Me.optCategoria.ForeColor = System.Drawing.SystemColors.ControlText
        Me.optCategoria.Location = New System.Drawing.Point(16, 89)
        Me.optCategoria.Name = "optCategoria"
        Me.optCategoria.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.optCategoria.Size = New System.Drawing.Size(89, 19)
        Me.optCategoria.TabIndex = 20
        Me.optCategoria.TabStop = True
        Me.optCategoria.Text = "&Categoria"
        Me.optCategoria.UseVisualStyleBackColor = False
        '
        'TxtPettoraleMax
        '
        Me.TxtPettoraleMax.AcceptsReturn = True
        Me.TxtPettoraleMax.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettoraleMax.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettoraleMax.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettoraleMax.Location = New System.Drawing.Point(206, 63)
        Me.TxtPettoraleMax.MaxLength = 4
        Me.TxtPettoraleMax.Name = "TxtPettoraleMax"
        Me.TxtPettoraleMax.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettoraleMax.Size = New System.Drawing.Size(33, 20)
        Me.TxtPettoraleMax.TabIndex = 18
        '
        'TxtPettoraleMin
        '
        Me.TxtPettoraleMin.AcceptsReturn = True
        Me.TxtPettoraleMin.BackColor = System.Drawing.SystemColors.Window
        Me.TxtPettoraleMin.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtPettoraleMin.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtPettoraleMin.Location = New System.Drawing.Point(127, 63)
        Me.TxtPettoraleMin.MaxLength = 4
        Me.TxtPettoraleMin.Name = "TxtPettoraleMin"
        Me.TxtPettoraleMin.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtPettoraleMin.Size = New System.Drawing.Size(33, 20)
        Me.TxtPettoraleMin.TabIndex = 16
        '
        'TxtSocieta
        '
        Me.TxtSocieta.AcceptsReturn = True
        Me.TxtSocieta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.TxtSocieta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.TxtSocieta.Enabled = False
        Me.TxtSocieta.ForeColor = System.Drawing.SystemColors.WindowText
        Me.TxtSocieta.Location = New System.Drawing.Point(91, 40)
        Me.TxtSocieta.MaxLength = 0
        Me.TxtSocieta.Name = "TxtSocieta"
        Me.TxtSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.TxtSocieta.Size = New System.Drawing.Size(230, 20)
        Me.TxtSocieta.TabIndex = 15
        '
        'CmdSocieta
        '
        Me.CmdSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.CmdSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdSocieta.Location = New System.Drawing.Point(327, 40)
        Me.CmdSocieta.Name = "CmdSocieta"
        Me.CmdSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdSocieta.Size = New System.Drawing.Size(26, 20)
        Me.CmdSocieta.TabIndex = 14
        Me.CmdSocieta.Text = "..."
        Me.CmdSocieta.UseVisualStyleBackColor = False
        '
        'OptPettorale
        '
        Me.OptPettorale.BackColor = System.Drawing.SystemColors.Control
        Me.OptPettorale.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPettorale.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPettorale.Location = New System.Drawing.Point(16, 64)
        Me.OptPettorale.Name = "OptPettorale"
        Me.OptPettorale.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPettorale.Size = New System.Drawing.Size(73, 19)
        Me.OptPettorale.TabIndex = 13
        Me.OptPettorale.Text = "&Pettorale"
        Me.OptPettorale.UseVisualStyleBackColor = False
        '
        'OptSocieta
        '
        Me.OptSocieta.BackColor = System.Drawing.SystemColors.Control
        Me.OptSocieta.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptSocieta.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptSocieta.Location = New System.Drawing.Point(16, 40)
        Me.OptSocieta.Name = "OptSocieta"
        Me.OptSocieta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptSocieta.Size = New System.Drawing.Size(81, 17)
        Me.OptSocieta.TabIndex = 12
        Me.OptSocieta.Text = "&Società"
        Me.OptSocieta.UseVisualStyleBackColor = False
        '
        'OptTutte
        '
        Me.OptTutte.BackColor = System.Drawing.SystemColors.Control
        Me.OptTutte.Checked = True
        Me.OptTutte.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptTutte.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptTutte.Location = New System.Drawing.Point(16, 16)
        Me.OptTutte.Name = "OptTutte"
        Me.OptTutte.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptTutte.Size = New System.Drawing.Size(97, 17)
        Me.OptTutte.TabIndex = 11
        Me.OptTutte.TabStop = True
        Me.OptTutte.Text = "&Tutte"
        Me.OptTutte.UseVisualStyleBackColor = False
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(175, 66)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(17, 17)
        Me.Label2.TabIndex = 19
        Me.Label2.Text = "A"
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(88, 67)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(42, 19)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Da"
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(384, 162)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(97, 25)
        Me.CmdEsci.TabIndex = 9
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'grpOrdine
        '
        Me.grpOrdine.Controls.Add(Me.optOrdineCategoria)
        Me.grpOrdine.Controls.Add(Me.optOrdineSocieta)
        Me.grpOrdine.Controls.Add(Me.optOrdineTempo)
        Me.grpOrdine.Controls.Add(Me.optOrdinePettorale)
        Me.grpOrdine.Location = New System.Drawing.Point(3, 137)
        Me.grpOrdine.Name = "grpOrdine"
        Me.grpOrdine.Size = New System.Drawing.Size(356, 53)
        Me.grpOrdine.TabIndex = 10
        Me.grpOrdine.TabStop = False
        Me.grpOrdine.Text = "Ordine"
        '
        'optOrdineCategoria
        '
        Me.optOrdineCategoria.AutoSize = True
        Me.optOrdineCategoria.Location = New System.Drawing.Point(260, 20)
        Me.optOrdineCategoria.Name = "optOrdineCategoria"
        Me.optOrdineCategoria.Size = New System.Drawing.Size(70, 17)
        Me.optOrdineCategoria.TabIndex = 3
        Me.optOrdineCategoria.Text = "Categoria"
        Me.optOrdineCategoria.UseVisualStyleBackColor = True
        '
        'optOrdineSocieta
        '
        Me.optOrdineSocieta.AutoSize = True
        Me.optOrdineSocieta.Location = New System.Drawing.Point(178, 20)
        Me.optOrdineSocieta.Name = "optOrdineSocieta"
        Me.optOrdineSocieta.Size = New System.Drawing.Size(61, 17)
        Me.optOrdineSocieta.TabIndex = 2
        Me.optOrdineSocieta.Text = "Società"
        Me.optOrdineSocieta.UseVisualStyleBackColor = True
        '
        'optOrdineTempo
        '
        Me.optOrdineTempo.AutoSize = True
        Me.optOrdineTempo.Location = New System.Drawing.Point(91, 20)
        Me.optOrdineTempo.Name = "optOrdineTempo"
        Me.optOrdineTempo.Size = New System.Drawing.Size(58, 17)
        Me.optOrdineTempo.TabIndex = 1
        Me.optOrdineTempo.Text = "Tempo"
        Me.optOrdineTempo.UseVisualStyleBackColor = True
        '
        'optOrdinePettorale
        '
        Me.optOrdinePettorale.AutoSize = True
        Me.optOrdinePettorale.Checked = True
        Me.optOrdinePettorale.Location = New System.Drawing.Point(9, 19)
        Me.optOrdinePettorale.Name = "optOrdinePettorale"
        Me.optOrdinePettorale.Size = New System.Drawing.Size(67, 17)
        Me.optOrdinePettorale.TabIndex = 0
        Me.optOrdinePettorale.TabStop = True
        Me.optOrdinePettorale.Text = "Pettorale"
        Me.optOrdinePettorale.UseVisualStyleBackColor = True
        '
        'FrmEtichetteStaffetta
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(495, 201)
        Me.Controls.Add(Me.grpOrdine)
        Me.Controls.Add(Me.CmdStampa)
        Me.Controls.Add(Me.CartellaStampa)
        Me.Controls.Add(Me.CmdEsci)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEtichetteStaffetta"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Etichette - Staffetta"
        Me.CartellaStampa.ResumeLayout(False)
        Me.CartellaStampa.PerformLayout()
        Me.grpOrdine.ResumeLayout(False)
        Me.grpOrdine.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Public WithEvents optCategoria As System.Windows.Forms.RadioButton
    Friend WithEvents grpOrdine As System.Windows.Forms.GroupBox
    Friend WithEvents optOrdineSocieta As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdineTempo As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdinePettorale As System.Windows.Forms.RadioButton
    Friend WithEvents optOrdineCategoria As System.Windows.Forms.RadioButton
#End Region
End Class
