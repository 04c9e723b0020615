<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmEtichette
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
	Public WithEvents CmdCancella As System.Windows.Forms.Button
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
	Public WithEvents OptGrande As System.Windows.Forms.RadioButton
	Public WithEvents OptPiccola As System.Windows.Forms.RadioButton
	Public WithEvents CartellaTipo As System.Windows.Forms.GroupBox
	Public WithEvents CmdDettagli As System.Windows.Forms.Button
	Public WithEvents LstEtichette As System.Windows.Forms.ListBox
	Public WithEvents CmdEsci As System.Windows.Forms.Button
	Public WithEvents CmdPersonalizza As System.Windows.Forms.Button
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmEtichette))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmdCancella = New System.Windows.Forms.Button()
        Me.CmdStampa = New System.Windows.Forms.Button()
        Me.CartellaStampa = New System.Windows.Forms.GroupBox()
        Me.cmbCategoria = New System.Windows.Forms.ComboBox()
        Me.optCategoria = New System.Windows.Forms.RadioButton()
        Me.TxtPettoraleMax = New System.Windows.Forms.TextBox()
        Me.TxtPettoraleMin = New System.Windows.Forms.TextBox()
        Me.TxtSocieta = New System.Windows.Forms.TextBox()
        Me.CmdSocieta = New System.Windows.Forms.Button()
        Me.OptPettorale = New System.Windows.Forms.RadioButton()
        Me.OptSocieta = New System.Windows.Forms.RadioButton()
        Me.OptTutte = New System.Windows.Forms.RadioButton()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CartellaTipo = New System.Windows.Forms.GroupBox()
        Me.OptGrande = New System.Windows.Forms.RadioButton()
        Me.OptPiccola = New System.Windows.Forms.RadioButton()
        Me.CmdDettagli = New System.Windows.Forms.Button()
        Me.LstEtichette = New System.Windows.Forms.ListBox()
        Me.CmdEsci = New System.Windows.Forms.Button()
        Me.CmdPersonalizza = New System.Windows.Forms.Button()
        Me.chkStampaPercorso = New System.Windows.Forms.CheckBox()
        Me.CartellaStampa.SuspendLayout()
        Me.CartellaTipo.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmdCancella
        '
        Me.CmdCancella.BackColor = System.Drawing.SystemColors.Control
        Me.CmdCancella.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdCancella.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdCancella.Location = New System.Drawing.Point(389, 97)
        Me.CmdCancella.Name = "CmdCancella"
        Me.CmdCancella.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdCancella.Size = New System.Drawing.Size(97, 25)
        Me.CmdCancella.TabIndex = 6
        Me.CmdCancella.Text = "&Cancella"
        Me.CmdCancella.UseVisualStyleBackColor = False
        '
        'CmdStampa
        '
        Me.CmdStampa.BackColor = System.Drawing.SystemColors.Control
        Me.CmdStampa.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdStampa.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdStampa.Location = New System.Drawing.Point(389, 225)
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
        Me.CartellaStampa.Location = New System.Drawing.Point(8, 179)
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
        Me.TxtPettoraleMax.Location = New System.Drawing.Point(168, 64)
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
        Me.TxtPettoraleMin.Location = New System.Drawing.Point(112, 64)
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
        Me.Label2.Location = New System.Drawing.Point(152, 64)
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
        Me.Label1.Location = New System.Drawing.Point(88, 64)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(25, 17)
        Me.Label1.TabIndex = 17
        Me.Label1.Text = "Da"
        '
        'CartellaTipo
        '
        Me.CartellaTipo.BackColor = System.Drawing.SystemColors.Control
        Me.CartellaTipo.Controls.Add(Me.OptGrande)
        Me.CartellaTipo.Controls.Add(Me.OptPiccola)
        Me.CartellaTipo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CartellaTipo.Location = New System.Drawing.Point(8, 128)
        Me.CartellaTipo.Name = "CartellaTipo"
        Me.CartellaTipo.Padding = New System.Windows.Forms.Padding(0)
        Me.CartellaTipo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CartellaTipo.Size = New System.Drawing.Size(356, 44)
        Me.CartellaTipo.TabIndex = 2
        Me.CartellaTipo.TabStop = False
        Me.CartellaTipo.Text = "Tipo Stampa Etichetta"
        '
        'OptGrande
        '
        Me.OptGrande.BackColor = System.Drawing.SystemColors.Control
        Me.OptGrande.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptGrande.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptGrande.Location = New System.Drawing.Point(200, 17)
        Me.OptGrande.Name = "OptGrande"
        Me.OptGrande.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptGrande.Size = New System.Drawing.Size(144, 22)
        Me.OptGrande.TabIndex = 9
        Me.OptGrande.Text = "&Grande 80x30 (mm)"
        Me.OptGrande.UseVisualStyleBackColor = False
        '
        'OptPiccola
        '
        Me.OptPiccola.BackColor = System.Drawing.SystemColors.Control
        Me.OptPiccola.Checked = True
        Me.OptPiccola.Cursor = System.Windows.Forms.Cursors.Default
        Me.OptPiccola.ForeColor = System.Drawing.SystemColors.ControlText
        Me.OptPiccola.Location = New System.Drawing.Point(16, 16)
        Me.OptPiccola.Name = "OptPiccola"
        Me.OptPiccola.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.OptPiccola.Size = New System.Drawing.Size(148, 24)
        Me.OptPiccola.TabIndex = 8
        Me.OptPiccola.TabStop = True
        Me.OptPiccola.Text = "&Piccola 50x20 (mm)"
        Me.OptPiccola.UseVisualStyleBackColor = False
        '
        'CmdDettagli
        '
        Me.CmdDettagli.BackColor = System.Drawing.SystemColors.Control
        Me.CmdDettagli.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdDettagli.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdDettagli.Location = New System.Drawing.Point(389, 57)
        Me.CmdDettagli.Name = "CmdDettagli"
        Me.CmdDettagli.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdDettagli.Size = New System.Drawing.Size(97, 25)
        Me.CmdDettagli.TabIndex = 5
        Me.CmdDettagli.Text = "&Dettagli..."
        Me.CmdDettagli.UseVisualStyleBackColor = False
        '
        'LstEtichette
        '
        Me.LstEtichette.BackColor = System.Drawing.SystemColors.Window
        Me.LstEtichette.Cursor = System.Windows.Forms.Cursors.Default
        Me.LstEtichette.ForeColor = System.Drawing.SystemColors.WindowText
        Me.LstEtichette.Location = New System.Drawing.Point(8, 17)
        Me.LstEtichette.Name = "LstEtichette"
        Me.LstEtichette.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.LstEtichette.Size = New System.Drawing.Size(356, 108)
        Me.LstEtichette.TabIndex = 1
        '
        'CmdEsci
        '
        Me.CmdEsci.BackColor = System.Drawing.SystemColors.Control
        Me.CmdEsci.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdEsci.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdEsci.Location = New System.Drawing.Point(389, 265)
        Me.CmdEsci.Name = "CmdEsci"
        Me.CmdEsci.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdEsci.Size = New System.Drawing.Size(97, 25)
        Me.CmdEsci.TabIndex = 9
        Me.CmdEsci.Text = "&Esci"
        Me.CmdEsci.UseVisualStyleBackColor = False
        '
        'CmdPersonalizza
        '
        Me.CmdPersonalizza.BackColor = System.Drawing.SystemColors.Control
        Me.CmdPersonalizza.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmdPersonalizza.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CmdPersonalizza.Location = New System.Drawing.Point(389, 17)
        Me.CmdPersonalizza.Name = "CmdPersonalizza"
        Me.CmdPersonalizza.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.CmdPersonalizza.Size = New System.Drawing.Size(97, 25)
        Me.CmdPersonalizza.TabIndex = 4
        Me.CmdPersonalizza.Text = "&Aggiungi..."
        Me.CmdPersonalizza.UseVisualStyleBackColor = False
        '
        'chkStampaPercorso
        '
        Me.chkStampaPercorso.AutoSize = True
        Me.chkStampaPercorso.Location = New System.Drawing.Point(389, 145)
        Me.chkStampaPercorso.Name = "chkStampaPercorso"
        Me.chkStampaPercorso.Size = New System.Drawing.Size(107, 17)
        Me.chkStampaPercorso.TabIndex = 7
        Me.chkStampaPercorso.Text = "Stampa Percorso"
        Me.chkStampaPercorso.UseVisualStyleBackColor = True
        '
        'FrmEtichette
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(498, 303)
        Me.Controls.Add(Me.chkStampaPercorso)
        Me.Controls.Add(Me.CmdCancella)
        Me.Controls.Add(Me.CmdStampa)
        Me.Controls.Add(Me.CartellaStampa)
        Me.Controls.Add(Me.CartellaTipo)
        Me.Controls.Add(Me.CmdDettagli)
        Me.Controls.Add(Me.LstEtichette)
        Me.Controls.Add(Me.CmdEsci)
        Me.Controls.Add(Me.CmdPersonalizza)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "FrmEtichette"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Stampa Etichette"
        Me.CartellaStampa.ResumeLayout(False)
        Me.CartellaStampa.PerformLayout()
        Me.CartellaTipo.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
#End Region
    Friend WithEvents chkStampaPercorso As System.Windows.Forms.CheckBox
    Friend WithEvents cmbCategoria As System.Windows.Forms.ComboBox
    Public WithEvents optCategoria As System.Windows.Forms.RadioButton
End Class
